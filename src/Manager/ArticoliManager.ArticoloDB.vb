' Loads, inserts and updates article rows together with their barcodes and prices, as part of the
' nested Articolo class. Reads go through rilevaDB (by IdArticolo) or cercaDB (by code, size and
' colour, plus year and season when seasons are managed). Both fill the fields through
' CaricaRecord and then load the barcode list. scriviDB inserts a new row, or hands over to
' aggiornaDB when the row already exists. aggiornaDB keeps the incoming values in tmpArticolo,
' reloads Me from the database, gets a decision from ConfermaModifiche, writes field by field
' through ImpostaCampo and EditValore, and ends with aggiornaPrezzi, which reads the new values
' from tmpArticolo. The command fields are reused on every call: each call sets their parameter
' values again and gives them a new connection.
Imports System
Imports System.Collections.Generic
Imports System.Data.Common
Imports DorvoRio.fendalia.common

Namespace Manager
Partial Public Class ArticoliManager
    Partial Public Class Articolo
        Implements ICloneable

#Region "metodi Private"

        ''' <summary>
        ''' Ritorna un valore intero che rappresenta il codice dell'operazione
        ''' </summary>
        ''' <param name="ArtNuovo"></param>
        ''' <returns>
        ''' 0 = Nessuna Modifica Rilevata
        ''' 1 = Modifica Rilevata
        ''' 2 = Errore Nella Funzione
        ''' </returns>
        ''' <remarks></remarks>
        Private Function ConfermaModifiche(ByRef ArtNuovo As Articolo, Optional ByVal chiediAllUtente As Boolean = True, Optional ByRef ShiftPremuto As Boolean = False) As Integer
            ' Me holds the stored article and ArtNuovo the incoming one. A change is reported only
            ' for the barcode, description, price, cost or season data; any other field differing
            ' still counts as "no change".
            Try
                Dim dialogResult As Integer
                Dim blnModificaGenerale As Boolean
                Dim blnModificaDatiStagione As Boolean
                ' True when the new barcode is not one of this article's own and
                ' countArticoliperBarcode, asked about it with this IdArticolo, reports at least
                ' one article.
                blnModificaGenerale = Not mioBarcode(ArtNuovo.Barcode) AndAlso ArticoliManager.BarcodeManager.Barcode.countArticoliperBarcode(ArtNuovo.Barcode, IdArticolo) > 0
                ' modificati anche quando le stagioni attuale e nuova sono alternate
                blnModificaDatiStagione = Not CFGManager.StagioneCommercialeDaStgArticolo AndAlso (Anno <> ArtNuovo.Anno OrElse
                                                                                                   Continuativo.Trim <> ArtNuovo.Continuativo.Trim OrElse
                                                                                                   (Me.Stagione <> ArtNuovo.Stagione AndAlso ((Me.Stagione = "I" Or Me.Stagione = "A") And (ArtNuovo.Stagione = "P" Or ArtNuovo.Stagione = "E"))) Or
                                                                                                   ((Me.Stagione = "P" Or Me.Stagione = "E") And (ArtNuovo.Stagione = "A" Or ArtNuovo.Stagione = "I")))
                ' The description is compared only when CFGManager.BloccaDescrizione is off. Price
                ' and cost use plain inequality, so a value going from 10 to 10.00 is not a
                ' change.
                If blnModificaGenerale OrElse (Not Descrizione.Trim = ArtNuovo.Descrizione.Trim And CFGManager.BloccaDescrizione = False) OrElse Prezzo <> ArtNuovo.Prezzo OrElse
                    Costo <> ArtNuovo.Costo OrElse
                    blnModificaDatiStagione Then
                    ' When chiediAllUtente is False and a change was found, execution falls
                    ' through to End Function, which returns the Integer default 0, so the change
                    ' is accepted without asking.
                    If chiediAllUtente Then
                        ' -1 means that no answer has been given yet. The listener of
                        ' ArticoloModificato has to write 0 or more into dialogResult, and can set
                        ' ShiftPremuto, which aggiornaDB uses to remember the answer.
                        dialogResult = -1
                        RaiseEvent ArticoloModificato(dialogResult, ArtNuovo, Me, ShiftPremuto)
                        ' Waits for the listener while keeping the message loop running through
                        ' DoEvents, so a dialog opened by the handler stays responsive.
                        Do While dialogResult < 0
                            My.Application.DoEvents()
                        Loop
                        Return dialogResult
                    End If
                Else
                    ' False converts to the Integer 0, meaning "no change".
                    Return False
                End If
            Catch ex As Exception
                ' Any exception in the comparison or in the event handler becomes result code 2.
                ' aggiornaDB then treats it as "do not write".
                Return 2
            End Try
        End Function

        ''' <summary>
        ''' Copies one reader row into the fields. The caller must already have called Read. Columns
        ''' read with a plain assignment or CDec must not be NULL, or the conversion throws.
        ''' </summary>
        Private Sub CaricaRecord(ByVal drApp As DbDataReader)
            ' Backing fields and set-prefixed members are assigned here instead of the public
            ' properties, so the values are stored exactly as the database returns them.
            mIdArticolo = drApp("IdArticolo")
            setArticolo = drApp("Articolo")
            setTaglia = drApp("Taglia")
            setColore = drApp("Colore")
            Descrizione = drApp("Descrizione")
            Gruppo = drApp("Gruppo")
            Famiglia = drApp("Famiglia")
            Sesso = drApp("Sesso")
            Linea = drApp("Linea")
            Tipologia = drApp("Tipologia")
            mContinuativo = drApp("Continuativo")
            Fascia = drApp("Fascia")
            Reparto = drApp("Reparto")
            Tema = drApp("Tema")
            Occasione = drApp("Occasione")
            setCosto = CDec(drApp("Costo"))
            setPrezzo = CDec(drApp("Prezzo"))
            Stato = String2StatoArticolo(drApp("Stato"))
            setTipo = String2TipoArticolo(drApp("Tipo"))
            Anno = drApp("Anno")
            Azione = drApp("Azione")
            Collezione = drApp("Collezione")
            Me.Marchio = drApp("Marchio")
            NumStagione = drApp("NumStagione")
            Prezzo1 = CDec(drApp("Prezzo1"))
            Prezzo2 = CDec(drApp("prezzo2"))
            Prezzo3 = CDec(drApp("prezzo3"))
            Prezzo4 = CDec(drApp("prezzo4"))
            Prezzo5 = CDec(drApp("prezzo5"))
            Me.Stagione = drApp("stagione")
            Uscita = drApp("uscita")
            mStatoPrezzo = String2StatoPrezzoArticolo(drApp("StatoPrezzo"))
            mDataUltimoPrezzo = drApp("DataUltimoPrezzo")
            LockArticolo = String2StatoLockArticolo(drApp("LockArticolo"))
            Categoria = CInt(drApp("Categoria"))
            mDataIns = drApp("DataIns")
            ' If DataMod, UserMod or Iva are NULL, the field keeps whatever value it had before
            ' this load instead of being cleared.
            If Not drApp("DataMod") Is DBNull.Value Then
                mDataMod = drApp("DataMod")
            End If
            mUserIns = drApp("UserIns")
            If Not drApp("UserMod") Is DBNull.Value Then
                mUserMod = drApp("UserMod")
            End If

            mStatoPrezzoClient = String2StatoPrezzoArticolo(drApp("StatoPrezzoClient"))
            StampaInStagione = drApp("StampaInStagione")
            mCMP = CDec(drApp("CMP"))
            If Not drApp("Iva") Is DBNull.Value Then
                mCodiceIva = drApp("Iva")
            End If

            ' TipoCodice and Fornitore are reset to Nothing on NULL, so a reload never keeps a
            ' stale supplier or origin type.
            If Not drApp("TipoCodice") Is DBNull.Value Then
                mCodiceTipoOrigine = String2CodiceTipoOrigineArticolo(drApp("TipoCodice"))
            Else
                mCodiceTipoOrigine = Nothing
            End If
            If Not drApp("Fornitore") Is DBNull.Value Then
                mCodiceFornitore = drApp("Fornitore")
            Else
                mCodiceFornitore = Nothing
            End If


            ' Text columns that can be NULL become "", so callers can compare them with "" without
            ' checking for Nothing. aggiornaDB relies on this when it treats "" as "not given".
            If Not drApp("Modello") Is DBNull.Value Then
                Modello = drApp("Modello")
            Else
                Modello = ""
            End If

            If Not drApp("Composizione") Is DBNull.Value Then
                Composizione = drApp("Composizione")
            Else
                Composizione = ""
            End If

            If Not drApp("Note1") Is DBNull.Value Then
                Note1 = drApp("Note1")
            Else
                Note1 = ""
            End If

            If Not drApp("Note2") Is DBNull.Value Then
                Note2 = drApp("Note2")
            Else
                Note2 = ""
            End If

            If Not drApp("Um") Is DBNull.Value Then
                Um = drApp("Um")
            Else
                Um = ""
            End If

        End Sub

        ''' <summary>
        ''' Reloads every field from the row whose key is IdArticolo and whose state matches Stato,
        ''' then replaces mListBarcode. Returns False when IdArticolo is Nothing or no row matches;
        ''' in that case the fields are left as they were.
        ''' </summary>
        Protected Function rilevaDB(Optional ByVal Stato As StatoArticolo = StatoArticolo.Visibile) As Boolean
            Dim Dr As DbDataReader = Nothing
            Dim app As Boolean
            If IdArticolo Is Nothing Then Return False
            Try
                'scrivo l'id articolo da cercare
                comGetArticoloFromId.Parameters("@IdArticolo").Value = IdArticolo
                ' comGetArticoloFromId is a shared field, so these parameter values are
                ' overwritten on every call.
                comGetArticoloFromId.Parameters("@StatoArticolo").Value = Stato
                'eseguo il comando
                Using dbConn = SQLDatabase.getNewOpenConnection
                    comGetArticoloFromId.Connection = dbConn
                    ' Only the first row is used. IdArticolo is expected to identify a single row.
                    Dr = comGetArticoloFromId.ExecuteReader
                    'leggo la risposta
                    If Dr.Read Then
                        CaricaRecord(Dr)
                        app = True
                    Else
                        app = False
                    End If
                    Dr.Close()
                End Using

                If app Then
                    ' Barcodes are loaded only after the reader's connection has been disposed,
                    ' and only when a row was found.
                    mListBarcode = BarcodeManager.Barcode.RilevaBarcodesArticolo(Me)
                End If
            Catch ex As ArticoloException
                app = False
                Throw ex
            Catch ex As Exception
                app = False
                Throw New Exception("Errore nel caricamento dati da DB", ex)
            Finally
                ' The Finally block closes the reader when an exception was raised before the
                ' Close inside the Using block.
                If Dr IsNot Nothing Then
                    If Not Dr.IsClosed Then
                        Dr.Close()
                    End If
                End If
            End Try
            Return app
        End Function
        ''' <summary>
        ''' Same flow as rilevaDB, but the row is found by Articolo, Taglia and Colore instead of by
        ''' IdArticolo.
        ''' </summary>
        Protected Function cercaDB(Optional ByVal Stato As StatoArticolo = StatoArticolo.Visibile) As Boolean
            Dim Dr As DbDataReader = Nothing
            Dim app As Boolean
            Try
                comGetArticoloFromArtTgCol.Parameters("@Articolo").Value = Articolo
                comGetArticoloFromArtTgCol.Parameters("@Taglia").Value = Taglia
                comGetArticoloFromArtTgCol.Parameters("@Colore").Value = Colore
                ' Year and season are part of the lookup only when appGestioneConStagione is on.
                ' The command text has to match this, because otherwise these two parameters are
                ' left with earlier values.
                If appGestioneConStagione Then
                    comGetArticoloFromArtTgCol.Parameters("@Anno").Value = Anno
                    comGetArticoloFromArtTgCol.Parameters("@Stagione").Value = Me.Stagione
                End If
                comGetArticoloFromArtTgCol.Parameters("@StatoArticolo").Value = Stato

                Using dbConn = SQLDatabase.getNewOpenConnection
                    comGetArticoloFromArtTgCol.Connection = dbConn
                    Dr = comGetArticoloFromArtTgCol.ExecuteReader
                    If Dr.Read Then
                        CaricaRecord(Dr)
                        app = True
                    Else
                        app = False
                    End If
                    Dr.Close()
                End Using

                If app Then
                    mListBarcode = BarcodeManager.Barcode.RilevaBarcodesArticolo(Me)
                End If
            Catch ex As ArticoloException
                app = False
                Throw ex
            Catch ex As Exception
                app = False
                Throw New Exception("Errore nel caricamento dati da DB", ex)
            Finally
                If Dr IsNot Nothing Then
                    If Not Dr.IsClosed Then
                        Dr.Close()
                    End If
                End If
            End Try
            Return app
        End Function
        ''' <summary>
        ''' Funzione che aggiorna i prezzi e i costi se differenti e li incrementa se necessario.
        ''' Restituisce un log dell'opertazione
        ''' </summary>
        ''' <returns>Stringa di log delle modoifiche prezzo</returns>
        Private Function aggiornaPrezzi(ByVal blnForzaAggiornamento As Boolean, Optional ByVal blnAggiornaPerCodice As Boolean = False,
                                        Optional ByVal blnAggiornaAltreStagioni As Boolean = False) As String
            ' Writes prices from tmpArticolo (the incoming data) onto the stored rows that Me
            ' stands for, and returns a log of what changed. tmpArticolo must be set before this
            ' is called.
            Dim Com As DbCommand
            Dim dr As DbDataReader = Nothing
            Dim blnDaAggiornare As Boolean = False
            Dim blnAggiornato As Boolean
            Dim strQuery, strLog As String
            Try
                strQuery = "UPDATE Articolo SET " &
                    "Prezzo=@Prezzo, Costo=@Costo, DataUltimoPrezzo=@DataUltimoPrezzo, Iva=@Iva, " &
                    " DataMod=@DataMod, UserMod=@UserMod " &
                    " WHERE " &
                    "Articolo=@Articolo "
                ' With blnAggiornaPerCodice the size filter is dropped, so every size of the same
                ' code, category and visible state is updated in one statement.
                If Not blnAggiornaPerCodice Then
                    strQuery &= " AND " & "Taglia=@Taglia "
                End If
                strQuery &= " AND Categoria=@Categoria AND Stato=@StatoArticolo"
                If appGestioneConStagione Then
                    If Not blnAggiornaAltreStagioni Then
                        strQuery &= " AND  Anno=@Anno AND Stagione=@Stagione"
                    Else
                        ' Example with @Anno "24" and @Stagione "I": matches year 24 rows in
                        ' season I, A (the CASE pairing), P or E (because @Stagione is A or I),
                        ' plus every row whose year is below 24. A stored year "CC" counts as 00.
                        strQuery &= " AND ((Anno=@Anno AND (Stagione=@Stagione " &
                                    " OR (Stagione=CASE @Stagione WHEN 'A' THEN 'I' WHEN 'I' THEN 'A' WHEN 'P' THEN 'E' WHEN 'E' THEN 'P' END) " &
                                    " OR ((Stagione='P' OR Stagione='E') AND (@Stagione='A' OR @Stagione='I'))) " &
                                    " OR CONVERT(int, CASE Anno WHEN 'CC' THEN '00' ELSE Anno END)<CONVERT(int,@Anno)))"
                    End If
                End If
                Com = MyCastDB.NuovoCommand(strQuery)
                ' Parameters are added only for the filters that were added to strQuery, so the
                ' two lists stay in step. @Taglia, @Anno and @Stagione exist only under the same
                ' conditions as their clauses.
                Com.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo", MyCastDB.tipiDati.Decimale, 50))
                Com.Parameters.Add(MyCastDB.NuovoParametro("@Costo", MyCastDB.tipiDati.Decimale, 50))
                Com.Parameters.Add(MyCastDB.NuovoParametro("@DataUltimoPrezzo", MyCastDB.tipiDati.Data, 50))
                Com.Parameters.Add(MyCastDB.NuovoParametro("@Iva", MyCastDB.tipiDati.Testo, 50))
                Com.Parameters.Add(MyCastDB.NuovoParametro("@DataMod", MyCastDB.tipiDati.Data, 50))
                Com.Parameters.Add(MyCastDB.NuovoParametro("@UserMod", MyCastDB.tipiDati.Testo, 50))
                Com.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", MyCastDB.tipiDati.Testo, 50))
                If Not blnAggiornaPerCodice Then
                    Com.Parameters.Add(MyCastDB.NuovoParametro("@Taglia", MyCastDB.tipiDati.Testo, 10))
                End If
                Com.Parameters.Add(MyCastDB.NuovoParametro("@Categoria", MyCastDB.tipiDati.Intero, 50))
                Com.Parameters.Add(MyCastDB.NuovoParametro("@StatoArticolo", MyCastDB.tipiDati.Testo, 50))
                If appGestioneConStagione Then
                    Com.Parameters.Add(MyCastDB.NuovoParametro("@Anno", MyCastDB.tipiDati.Testo, 50))
                    Com.Parameters.Add(MyCastDB.NuovoParametro("@Stagione", MyCastDB.tipiDati.Testo, 50))
                End If
                Com.Parameters("@StatoArticolo").Value = StatoArticolo2String(StatoArticolo.Visibile)

                strLog = ""
                'controllo che siano modificabili
                If LockArticolo = StatoLockArticolo.Editabile And StatoPrezzo = StatoPrezzoArticolo.Aperto Then
                    blnDaAggiornare = False
                    ' The incoming values replace the stored ones when the stored price date is
                    ' not later than the new one, when the change does not come from an order, or
                    ' when both sides come from orders.
                    If DataUltimoPrezzo <= tmpArticolo.DataUltimoPrezzo OrElse
                        tmpArticolo.mTipoModifica <> TipoModifica.Ordine OrElse
                        (tmpArticolo.mTipoModifica = TipoModifica.Ordine AndAlso mTipoModifica = TipoModifica.Ordine) Then
                        blnAggiornato = True
                        blnDaAggiornare = True
                        ' With blnForzaAggiornamento each value goes through EditValore, which
                        ' logs the differences. blnDaAggiornare is already True, so the UPDATE
                        ' runs even when nothing differs.
                        If blnForzaAggiornamento Then
                            Com.Parameters("@Prezzo").Value = CDec(EditValore(Me.Prezzo, tmpArticolo.Prezzo, strLog, blnDaAggiornare, "Prezzo"))
                            Com.Parameters("@Costo").Value = CDec(EditValore(Me.Costo, tmpArticolo.Costo, strLog, blnDaAggiornare, "Costo"))
                            Com.Parameters("@Iva").Value = CStr(EditValore(Me.AliquotaIva, tmpArticolo.AliquotaIva, strLog, blnDaAggiornare, "Iva"))
                        Else
                            ' Without blnForzaAggiornamento the new values are written as they
                            ' are, with no comparison and no per-field log.
                            Com.Parameters("@Prezzo").Value = tmpArticolo.Prezzo
                            Com.Parameters("@Costo").Value = tmpArticolo.Costo
                            Com.Parameters("@Iva").Value = tmpArticolo.AliquotaIva
                            strLog &= vbCrLf & "Aggiornamento prezzi forzato"
                        End If
                    Else
                        ' An older order only fills gaps. Example: stored Prezzo 0 and Costo 12,
                        ' with an older order bringing 50 and 15, gives Prezzo 50 written and
                        ' Costo 12 kept. If both stored values are non-zero, nothing is executed.
                        Com.Parameters("@Iva").Value = tmpArticolo.AliquotaIva
                        If Me.Prezzo = 0 Then
                            blnAggiornato = True
                            Com.Parameters("@Prezzo").Value = CDec(EditValore(Prezzo, tmpArticolo.Prezzo, strLog, blnDaAggiornare, "Prezzo"))
                            blnDaAggiornare = True
                        Else
                            Com.Parameters("@Prezzo").Value = Me.Prezzo
                        End If
                        If Me.Costo = 0 Then
                            blnAggiornato = True
                            Com.Parameters("@Costo").Value = CDec(EditValore(Costo, tmpArticolo.Costo, strLog, blnDaAggiornare, "Costo"))
                            blnDaAggiornare = True
                        Else
                            Com.Parameters("@Costo").Value = Me.Costo
                        End If
                    End If


                    ' blnDaAggiornare becomes True only together with blnAggiornato. So whenever
                    ' the UPDATE runs, the date, user and modification timestamp have been filled.
                    If blnAggiornato Then 'se il prezzo è da aggiornare per qualche motivo
                        Com.Parameters("@DataUltimoPrezzo").Value = EditValore(DataUltimoPrezzo, tmpArticolo.DataUltimoPrezzo, strLog, blnDaAggiornare)
                        ' This overwrites the @Iva value set earlier in every branch, using
                        ' EditValore's choice between the stored and the incoming VAT.
                        Com.Parameters("@Iva").Value = EditValore(Me.AliquotaIva, tmpArticolo.AliquotaIva, strLog, blnDaAggiornare)
                        Com.Parameters("@UserMod").Value = CurrentUser.GetInstance.Nome
                        Com.Parameters("@DataMod").Value = Now
                    End If

                    Com.Parameters("@Articolo").Value = Articolo
                    If Not blnAggiornaPerCodice Then Com.Parameters("@Taglia").Value = Taglia
                    Com.Parameters("@Categoria").Value = Categoria
                    If appGestioneConStagione Then
                        If Not blnAggiornaAltreStagioni Then
                            Com.Parameters("@Anno").Value = Me.Anno
                            Com.Parameters("@Stagione").Value = Me.Stagione
                        Else
                            ' For the multi-season filter, year "CC" is sent as "99" and season
                            ' "C" as "A". Example: Anno "CC" with Stagione "C" matches year 99 in
                            ' seasons A, I, P and E, plus every year below 99.
                            Com.Parameters("@Anno").Value = If(Anno = "CC", "99", Anno)
                            Com.Parameters("@Stagione").Value = If(Me.Stagione = "C", "A", Me.Stagione)
                        End If
                    End If
                Else
                    blnDaAggiornare = False
                    strLog &= "Prezzi Articolo Bloccati. "
                End If
                'eseguo una update nella transazione in corso
                If blnDaAggiornare Then
                    ' TransactionScope with Required joins a transaction already in progress, or
                    ' starts a new one. The connection opened inside it takes part in that
                    ' transaction. Complete is reached only if ExecuteNonQuery succeeds.
                    Using tsc As New System.Transactions.TransactionScope(System.Transactions.TransactionScopeOption.Required, SQLDatabase.objTO)
                        Try
                            'eseguo una update nel DB
                            Using dbConn = SQLDatabase.getNewOpenConnection
                                Com.Connection = dbConn
                                Com.ExecuteNonQuery()
                            End Using
                            tsc.Complete()
                        Catch ex As Exception
                            Throw New Exception("Errore nell'aggiornamento dei prezzi in transazione", ex)
                        End Try
                    End Using
                Else
                    strLog &= "Prezzi articolo uguali. "
                End If
                Return strLog
            Catch ex As Exception
                aggiornaPrezzi = "ERRORE"
                Throw New Exception("Errore nell'aggiornamento degli articoli per i prezzi/costi", ex)
            End Try
        End Function

        ''' <summary>
        ''' Chooses between a stored value and an incoming one. An incoming Nothing or DBNull gives
        ''' Nothing back, meaning "no value". A missing stored value takes the incoming one and sets
        ''' the flag. Equal values return the stored one. Different values log a line such as
        ''' "Prezzo: 40 &lt;- 45", set the flag and return the incoming one.
        ''' </summary>
        Private Function EditValore(ByVal Originale As Object, ByVal Valore As Object, ByRef strLog As String, ByRef blnAggiornato As Boolean, Optional ByVal strCampo As String = "Field") As Object
            If Valore IsNot Nothing AndAlso Valore IsNot DBNull.Value Then
                If Originale IsNot Nothing AndAlso Originale IsNot DBNull.Value Then
                    ' Object.Equals is type-sensitive, so a boxed Decimal 10 and a boxed Integer
                    ' 10 count as different and produce a log line.
                    If Not Originale.Equals(Valore) Then
                        strLog &= vbCrLf & strCampo & ": " & CStr(Originale) & " <- " & CStr(Valore)
                        blnAggiornato = True
                        Return Valore
                    Else
                        Return Originale
                    End If
                Else
                    blnAggiornato = True
                    Return Valore
                End If
            Else
                Return Nothing
            End If
        End Function

        ''' <summary>
        ''' Returns one Spezzato for each IDSpezzato linked to this IdArticolo, skipping those whose
        ''' IdSpezzato is negative. Returns an empty list when none are linked.
        ''' </summary>
        Public Function leggiSpezzati() As List(Of Spezzato)
            Dim sp As Spezzato
            Dim dr As DbDataReader = Nothing
            Dim lista As New List(Of Spezzato)
            Dim sql As String = "SELECT IDSpezzato FROM Spezzato WHERE IDArticolo=@IDArticolo"
            Dim comm As DbCommand = MyCastDB.NuovoCommand(sql)
            comm.Parameters.Add(MyCastDB.NuovoParametro("@IDArticolo", MyCastDB.tipiDati.Testo, 50))
            Try
                Using dbConn = SQLDatabase.getNewOpenConnection
                    comm.Parameters("@IDArticolo").Value = IdArticolo
                    comm.Connection = dbConn
                    dr = comm.ExecuteReader
                    While dr.Read
                        If dr("IDSpezzato") IsNot Nothing Then
                            ' Each Spezzato is built from its id alone. What the constructor loads
                            ' is up to the Spezzato class.
                            sp = New Spezzato(CLng(dr("IDSpezzato")))
                            If sp.IdSpezzato >= 0 Then
                                lista.Add(sp)
                            End If
                        End If
                    End While
                    dr.Close()
                    ' Returning inside the Using block still disposes the connection. The Finally
                    ' block below closes the reader if reading failed partway.
                    Return lista
                End Using
            Catch ex As Exception
                Throw New Exception("Errore nel recupero degli articoli figlio", ex)
            Finally
                If dr IsNot Nothing Then
                    If Not dr.IsClosed Then
                        dr.Close()
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Produces the IdArticolo for a new row. In barcode mode the given prefix becomes the key
        ''' itself, unless it is empty or already taken; in either of those cases the Articolo
        ''' counter is asked for a key based on it.
        ''' </summary>
        Protected Function getIdArticolo(ByVal strPrefisso As String) As String
            Try
                Dim strLog As String
                If CFGManager.IDArticoloDaBarcode Then
                    If (strPrefisso Is Nothing OrElse strPrefisso.Trim = "" OrElse idExists(strPrefisso)) Then
                        Return ContatoreManager.getInstance.getStrContatore(SQLDatabase.getDefaultOpenConnection, "Articolo", strPrefisso, Nothing)
                    Else
                        Return strPrefisso
                    End If
                Else
                    ' For example, Articolo "A100", Taglia "42" and Colore "01" give the key
                    ' "A100-42-01".
                    strPrefisso = Articolo & "-" & Taglia & "-" & Colore
                    ' A duplicate composite key is not rejected. It is logged as a warning and
                    ' replaced by a counter key built on the same prefix.
                    If idExists(strPrefisso) Then
                        strLog = "VERIFICA! nella creazione chiave articolo: l'articolo '" & strPrefisso & "' è gia presente."
                        MyLog.SystemWarnig(strChiave_Log, strLog, Nothing)
                        Return ContatoreManager.getInstance.getStrContatore(SQLDatabase.getDefaultOpenConnection, "Articolo", strPrefisso, Nothing)
                    Else
                        Return strPrefisso
                    End If
                End If
            Catch ex As Exception
                ' Any failure, including one from the counter, is logged as a system error and
                ' rethrown wrapped, so scriviDB aborts before inserting anything.
                MyLog.SystemError(strChiave_Log, "Errore nella creazione chiave articolo", ex)
                Throw New Exception("Errore nella creazione chiave articolo", ex)
            End Try
        End Function

#End Region

#Region "Scrittura"

        ''' <summary>
        ''' Scrive in archivio l'articolo nuovo: chiave da getIdArticolo, riga con comInsertArticolo, poi
        ''' i suoi barcode. Se codice-taglia-colore-stagione c'è già (comCountArticolo) non lo duplica:
        ''' come in Nuovo aggiorna quello presente con aggiornaDB, con gli stessi parametri, e ne
        ''' restituisce l'esito. Con AggiornaEsistenti, o con typeGestioneArticoli diverso da Semplice
        ''' (dalle maschere: True, "a tutte le fasce età"), prezzo, costo e IVA del nuovo passano con
        ''' aggiornaPrezzi agli articoli già presenti dello stesso codice: della stessa taglia, o di tutte
        ''' se non Semplice.
        ''' </summary>
        Public Function scriviDB(ByVal typeGestioneArticoli As TipoGestione, Optional ByVal blnForzaAggiornamento As Boolean = True,
                                 Optional ByVal AggiornaEsistenti As Boolean = True, Optional ByVal chiediConfermaUtente As Boolean = False,
                                 Optional ByVal blnAggiornaAltreStagioni As Boolean = False) As Boolean
            Dim strLog As String
            Try
                ' A positive count means this code, size, colour and season are already stored.
                ' Nothing is inserted, and the call continues as an update with no remembered
                ' confirmation (-1).
                If CountArticolo() > 0 Then
                    Return aggiornaDB(typeGestioneArticoli, blnForzaAggiornamento, AggiornaEsistenti, chiediConfermaUtente, -1, blnAggiornaAltreStagioni)
                End If

                ' The barcode is passed as the prefix, so in barcode mode it becomes the key when
                ' it is free.
                mIdArticolo = getIdArticolo(Barcode)
                mUserIns = CurrentUser.GetInstance.Nome
                ' A new row starts with the insert and modification user and time equal to each
                ' other.
                mUserMod = mUserIns
                mDataIns = Now
                mDataMod = mDataIns
                ' Prezzi e costi mancanti si scrivono 0, come li leggono Costo e le fasce di prezzo:
                ' CaricaRecord non accetta NULL in queste colonne.
                With comInsertArticolo
                    .Parameters("@IDArticolo").Value = mIdArticolo
                    .Parameters("@Articolo").Value = Articolo
                    .Parameters("@Taglia").Value = Taglia
                    .Parameters("@Colore").Value = Colore
                    .Parameters("@Descrizione").Value = Descrizione
                    .Parameters("@Gruppo").Value = Gruppo
                    .Parameters("@Famiglia").Value = Famiglia
                    .Parameters("@Sesso").Value = Sesso
                    .Parameters("@Linea").Value = Linea
                    .Parameters("@Tipologia").Value = Tipologia
                    .Parameters("@Continuativo").Value = Continuativo
                    .Parameters("@Fascia").Value = Fascia
                    .Parameters("@Reparto").Value = Reparto
                    .Parameters("@Tema").Value = Tema
                    .Parameters("@Occasione").Value = Occasione
                    .Parameters("@Costo").Value = Costo
                    ' GetValueOrDefault turns a missing nullable price into 0.
                    .Parameters("@Prezzo").Value = mPrezzo.GetValueOrDefault
                    .Parameters("@Stato").Value = StatoArticolo2String(Stato)
                    .Parameters("@Tipo").Value = TipoArticolo2String(Tipo)
                    .Parameters("@DataIns").Value = mDataIns
                    .Parameters("@UserIns").Value = mUserIns
                    .Parameters("@DataMod").Value = mDataMod
                    .Parameters("@UserMod").Value = mUserMod
                    .Parameters("@Anno").Value = Anno
                    .Parameters("@Azione").Value = Azione
                    .Parameters("@Collezione").Value = Collezione
                    .Parameters("@DataUltimoPrezzo").Value = DataUltimoPrezzo
                    .Parameters("@Marchio").Value = Marchio
                    .Parameters("@NumStagione").Value = NumStagione
                    .Parameters("@Prezzo1").Value = Prezzo1.GetValueOrDefault
                    .Parameters("@Prezzo2").Value = Prezzo2.GetValueOrDefault
                    .Parameters("@Prezzo3").Value = Prezzo3.GetValueOrDefault
                    .Parameters("@Prezzo4").Value = Prezzo4.GetValueOrDefault
                    .Parameters("@Prezzo5").Value = Prezzo5.GetValueOrDefault
                    .Parameters("@Stagione").Value = Stagione
                    .Parameters("@Uscita").Value = Uscita
                    .Parameters("@StatoPrezzo").Value = StatoPrezzoArticolo2String(StatoPrezzo)
                    .Parameters("@LockArticolo").Value = StatoLockArticolo2String(LockArticolo)
                    .Parameters("@Categoria").Value = Categoria
                    .Parameters("@StatoPrezzoClient").Value = StatoPrezzoArticolo2String(StatoPrezzoClient)
                    .Parameters("@StampaInStagione").Value = StampaInStagione
                    .Parameters("@CMP").Value = CMP
                    .Parameters("@Iva").Value = AliquotaIva
                    .Parameters("@TipoCodice").Value = TipoCodice.ToString
                    .Parameters("@Fornitore").Value = Fornitore
                    .Parameters("@Modello").Value = Modello
                    .Parameters("@Composizione").Value = Composizione
                    .Parameters("@Note1").Value = Note1
                    .Parameters("@Note2").Value = Note2
                    .Parameters("@Um").Value = Um
                    ' Any parameter still set to Nothing is changed to DBNull, so the command
                    ' sends SQL NULL instead of leaving the parameter without a value.
                    For Each par As DbParameter In .Parameters
                        If par.Value Is Nothing Then par.Value = DBNull.Value
                    Next
                    Using dbConn = SQLDatabase.getNewOpenConnection
                        .Connection = dbConn
                        .ExecuteNonQuery()
                    End Using
                End With
                ' From here on the object stands for a stored row.
                mCaricatoDaDB = True

                ' Barcodes are inserted only after the article row exists, each linked to the new
                ' key. Empty barcodes are skipped.
                For Each barcodeTmp As BarcodeManager.Barcode In mListBarcode
                    If barcodeTmp.Barcode <> "" Then
                        barcodeTmp.IDArticolo = mIdArticolo
                        barcodeTmp.InsertBarcode()
                    End If
                Next

                strLog = "Nuovo articolo " & Articolo & " " & Taglia & " " & Colore & " " & Anno & Stagione & " " & Barcode
                If AggiornaEsistenti OrElse typeGestioneArticoli <> TipoGestione.Semplice Then
                    ' With tmpArticolo pointing at Me, every comparison in aggiornaPrezzi finds
                    ' equal values and takes its first branch. So, if the article is editable and
                    ' its price is open, the UPDATE copies this article's price, cost and VAT onto
                    ' the matching stored rows.
                    tmpArticolo = Me
                    ' The second argument is blnAggiornaPerCodice. Any management type other than
                    ' Semplice spreads the prices to all sizes of the code.
                    strLog &= vbCrLf & aggiornaPrezzi(blnForzaAggiornamento, typeGestioneArticoli <> TipoGestione.Semplice, blnAggiornaAltreStagioni)
                End If
                MyLog.UserInfo(strChiave_Log, "Articolo " & mIdArticolo & " (" & TipoModifica2String(mTipoModifica) & "): " & strLog)
                Return True
            Catch ex As ArticoloException
                Throw
            Catch ex As Exception
                MyLog.SystemError(strChiave_Log, "Errore nella scrittura dell'articolo " & Articolo & " " & Taglia & " " & Colore, ex)
                Throw New Exception("Errore nella scrittura dell'articolo", ex)
            End Try
        End Function

        ''' <summary>
        ''' Aggiorna l'articolo in archivio (IdArticolo, o codice-taglia-colore-stagione se manca) con i
        ''' dati di questo oggetto, che alla fine ne riporta i valori salvati. Le modifiche che non
        ''' vengono dall'anagrafica (TipoModifica: ordini, packing list, importazioni) passano solo con
        ''' AggiornaEsistenti e su articoli non bloccati. Decide ConfermaModifiche (0 = accetta; con
        ''' chiediConfermaUtente chiede all'utente con ArticoloModificato), o la scelta che l'utente ha
        ''' chiesto di ricordare (Maiusc) in confermaPrecedente. L'anagrafica va con
        ''' comUpdateSingoloArticolo; stato, blocchi e CMP restano ai loro metodi, un fornitore nuovo va
        ''' con comSetTipoCodiceDaFornitoreArticolo, i barcode nuovi si aggiungono; prezzo, costo e IVA
        ''' passano da aggiornaPrezzi (blnForzaAggiornamento e blnAggiornaAltreStagioni come lì; tutte
        ''' le taglie se typeGestioneArticoli non è Semplice). Ogni differenza va nel log utente.
        ''' Vero se l'articolo è stato aggiornato.
        ''' </summary>
        Public Function aggiornaDB(ByVal typeGestioneArticoli As TipoGestione, Optional ByVal blnForzaAggiornamento As Boolean = True,
                                   Optional ByVal AggiornaEsistenti As Boolean = True, Optional ByVal chiediConfermaUtente As Boolean = False,
                                   Optional ByRef confermaPrecedente As Integer = -1, Optional ByVal blnAggiornaAltreStagioni As Boolean = False) As Boolean
            Dim strLog As String = ""
            Dim blnAggiornato As Boolean = False
            Dim blnRicorda As Boolean = False
            Dim esito As Integer
            Try
                ' When the object was not loaded, Esiste is asked for the visible stored row
                ' before the snapshot is taken.
                If Not isLoad Then Esiste(StatoArticolo.Visibile)
                ' I dati nuovi restano in tmpArticolo; questo oggetto diventa l'articolo in archivio,
                ' così ConfermaModifiche e aggiornaPrezzi lo confrontano col nuovo e l'evento arriva a
                ' chi lo ascolta.
                tmpArticolo = CType(Clone(), Articolo)
                ' After this reload Me holds the stored values and tmpArticolo the incoming ones.
                ' A missing row raises ArticoloException, which is rethrown unchanged below.
                If Not isLoad OrElse Not rilevaDB(StatoArticolo.Visibile) Then
                    Throw New ArticoloException("Articolo " & Articolo & " " & Taglia & " " & Colore & " inesistente")
                End If
                ' Come un articolo letto dall'archivio: la modifica che l'ha scritto non è nota.
                mTipoModifica = Nothing

                ' A change that is not from the article data, when AggiornaEsistenti is off or the
                ' article is locked, gives esito 1. Nothing is written, but the reason is still
                ' logged.
                If tmpArticolo.mTipoModifica <> TipoModifica.Anagrafica AndAlso (Not AggiornaEsistenti OrElse LockArticolo = StatoLockArticolo.Bloccato) Then
                    esito = 1
                    strLog = "Articolo non aggiornato" & If(AggiornaEsistenti, " (bloccato)", "")
                ElseIf confermaPrecedente >= 0 Then
                    esito = confermaPrecedente
                Else
                    esito = ConfermaModifiche(tmpArticolo, chiediConfermaUtente, blnRicorda)
                    ' blnRicorda is the ShiftPremuto flag set by the event listener. When it is
                    ' set, the caller's confermaPrecedente holds this answer for the following
                    ' articles.
                    If blnRicorda Then confermaPrecedente = esito
                End If

                If esito = 0 Then
                    ' Nothing come valore nuovo lascia quello in archivio.
                    Dim strDescrizione As String = If(CFGManager.BloccaDescrizione AndAlso tmpArticolo.mTipoModifica <> TipoModifica.Anagrafica, Nothing, tmpArticolo.Descrizione)
                    ImpostaCampo("Collezione", Collezione, tmpArticolo.Collezione, strLog, blnAggiornato)
                    ImpostaCampo("Azione", Azione, tmpArticolo.Azione, strLog, blnAggiornato)
                    ImpostaCampo("Uscita", Uscita, tmpArticolo.Uscita, strLog, blnAggiornato)
                    ImpostaCampo("Continuativo", Continuativo, tmpArticolo.Continuativo, strLog, blnAggiornato)
                    ImpostaCampo("Anno", Anno, tmpArticolo.Anno, strLog, blnAggiornato)
                    ImpostaCampo("Stagione", Stagione, tmpArticolo.Stagione, strLog, blnAggiornato)
                    ImpostaCampo("NumStagione", NumStagione, tmpArticolo.NumStagione, strLog, blnAggiornato)
                    ' Passing Nothing as the new value writes the stored value back. So state,
                    ' code type, supplier, price states, lock, cost, price, CMP and VAT never
                    ' change through this UPDATE.
                    ImpostaCampo("Stato", StatoArticolo2String(Stato), Nothing, strLog, blnAggiornato)
                    ImpostaCampo("TipoCodice", TipoCodice.ToString, Nothing, strLog, blnAggiornato)
                    ImpostaCampo("Fornitore", Fornitore, Nothing, strLog, blnAggiornato)
                    ' Campi che le maschere non passano: vuoti valgono come non indicati.
                    ImpostaCampo("Modello", Modello, If(tmpArticolo.Modello <> "", tmpArticolo.Modello, Nothing), strLog, blnAggiornato)
                    ImpostaCampo("Composizione", Composizione, If(tmpArticolo.Composizione <> "", tmpArticolo.Composizione, Nothing), strLog, blnAggiornato)
                    ImpostaCampo("Note1", Note1, If(tmpArticolo.Note1 <> "", tmpArticolo.Note1, Nothing), strLog, blnAggiornato)
                    ImpostaCampo("Note2", Note2, If(tmpArticolo.Note2 <> "", tmpArticolo.Note2, Nothing), strLog, blnAggiornato)
                    ImpostaCampo("Um", Um, If(tmpArticolo.Um <> "", tmpArticolo.Um, Nothing), strLog, blnAggiornato)
                    ImpostaCampo("Fascia", Fascia, tmpArticolo.Fascia, strLog, blnAggiornato)
                    ImpostaCampo("StatoPrezzo", StatoPrezzoArticolo2String(StatoPrezzo), Nothing, strLog, blnAggiornato)
                    ImpostaCampo("StatoPrezzoClient", StatoPrezzoArticolo2String(StatoPrezzoClient), Nothing, strLog, blnAggiornato)
                    ImpostaCampo("LockArticolo", StatoLockArticolo2String(LockArticolo), Nothing, strLog, blnAggiornato)
                    ImpostaCampo("Gruppo", Gruppo, tmpArticolo.Gruppo, strLog, blnAggiornato)
                    ImpostaCampo("Marchio", Marchio, tmpArticolo.Marchio, strLog, blnAggiornato)
                    ImpostaCampo("Linea", Linea, tmpArticolo.Linea, strLog, blnAggiornato)
                    ImpostaCampo("Descrizione", Descrizione, strDescrizione, strLog, blnAggiornato)
                    ImpostaCampo("Famiglia", Famiglia, tmpArticolo.Famiglia, strLog, blnAggiornato)
                    ImpostaCampo("Sesso", Sesso, tmpArticolo.Sesso, strLog, blnAggiornato)
                    ImpostaCampo("Tipologia", Tipologia, tmpArticolo.Tipologia, strLog, blnAggiornato)
                    ImpostaCampo("Reparto", Reparto, tmpArticolo.Reparto, strLog, blnAggiornato)
                    ImpostaCampo("Occasione", Occasione, tmpArticolo.Occasione, strLog, blnAggiornato)
                    ImpostaCampo("Tema", Tema, tmpArticolo.Tema, strLog, blnAggiornato)
                    ImpostaCampo("StampaInStagione", StampaInStagione, tmpArticolo.StampaInStagione, strLog, blnAggiornato)
                    ' The type is always converted from the incoming enum, so the stored type is
                    ' replaced whenever it differs.
                    ImpostaCampo("Tipo", TipoArticolo2String(Tipo), TipoArticolo2String(tmpArticolo.Tipo), strLog, blnAggiornato)
                    ImpostaCampo("Costo", mCosto, Nothing, strLog, blnAggiornato)
                    ImpostaCampo("Prezzo", mPrezzo, Nothing, strLog, blnAggiornato)
                    ImpostaCampo("CMP", mCMP, Nothing, strLog, blnAggiornato)
                    ImpostaCampo("Iva", mCodiceIva, Nothing, strLog, blnAggiornato)

                    Using dbConn = SQLDatabase.getNewOpenConnection
                        ' The UPDATE runs only when at least one field differed. Every field
                        ' parameter has already been set by ImpostaCampo above.
                        If blnAggiornato Then
                            comUpdateSingoloArticolo.Parameters("@UserMod").Value = CurrentUser.GetInstance.Nome
                            comUpdateSingoloArticolo.Parameters("@DataMod").Value = Now
                            comUpdateSingoloArticolo.Parameters("@IDArticolo").Value = IdArticolo
                            comUpdateSingoloArticolo.Connection = dbConn
                            comUpdateSingoloArticolo.ExecuteNonQuery()
                        End If
                        ' A supplier change is written with a separate command keyed by the code
                        ' Articolo, not by IdArticolo. EditValore is called here only to add the
                        ' change to the log.
                        If tmpArticolo.Fornitore IsNot Nothing AndAlso tmpArticolo.Fornitore <> Fornitore Then
                            EditValore(Fornitore, tmpArticolo.Fornitore, strLog, blnAggiornato, "Fornitore")
                            comSetTipoCodiceDaFornitoreArticolo.Parameters("@Fornitore").Value = tmpArticolo.Fornitore
                            comSetTipoCodiceDaFornitoreArticolo.Parameters("@UserMod").Value = CurrentUser.GetInstance.Nome
                            comSetTipoCodiceDaFornitoreArticolo.Parameters("@DataMod").Value = Now
                            comSetTipoCodiceDaFornitoreArticolo.Parameters("@Articolo").Value = Articolo
                            comSetTipoCodiceDaFornitoreArticolo.Connection = dbConn
                            comSetTipoCodiceDaFornitoreArticolo.ExecuteNonQuery()
                        End If
                    End Using

                    ' Un barcode già di un altro articolo non si aggiunge.
                    For Each barcodeTmp As BarcodeManager.Barcode In tmpArticolo.ListBarcode
                        ' An incoming barcode is added only when it is not empty, is not already
                        ' one of this article's barcodes, and countArticoliperBarcode reports zero
                        ' for it.
                        If barcodeTmp.Barcode <> "" AndAlso Not mioBarcode(barcodeTmp.Barcode) AndAlso BarcodeManager.Barcode.countArticoliperBarcode(barcodeTmp.Barcode, IdArticolo) = 0 Then
                            barcodeTmp.IDArticolo = IdArticolo
                            barcodeTmp.InsertBarcode()
                            strLog &= vbCrLf & "Barcode: " & barcodeTmp.Barcode
                        End If
                    Next

                    ' aggiornaPrezzi cerca con anno e stagione appena scritti; poi si rilegge il risultato.
                    rilevaDB(StatoArticolo.Visibile)
                    ' Prices are not passed through comUpdateSingoloArticolo. They are handled
                    ' here, with tmpArticolo still holding the incoming values.
                    strLog &= vbCrLf & aggiornaPrezzi(blnForzaAggiornamento, typeGestioneArticoli <> TipoGestione.Semplice, blnAggiornaAltreStagioni)
                    ' The final reload leaves the object holding the values that were actually
                    ' saved, including any prices changed by aggiornaPrezzi.
                    rilevaDB(StatoArticolo.Visibile)
                End If
                ' The log line is written on every path that reaches this point, including
                ' rejected or unchanged updates.
                MyLog.UserInfo(strChiave_Log, "Articolo " & IdArticolo & " (" & TipoModifica2String(tmpArticolo.mTipoModifica) & "): " & strLog)
                ' True only when the update was accepted (esito 0), whether or not any field
                ' actually differed.
                Return esito = 0
            Catch ex As ArticoloException
                Throw
            Catch ex As Exception
                MyLog.SystemError(strChiave_Log, "Errore nell'aggiornamento dell'articolo " & IdArticolo, ex)
                Throw New Exception("Errore nell'aggiornamento dell'articolo", ex)
            End Try
        End Function

        ''' <summary>
        ''' Valore di un campo di comUpdateSingoloArticolo: il nuovo se c'è (una differenza va nel log,
        ''' come in EditValore), altrimenti quello in archivio.
        ''' </summary>
        Private Sub ImpostaCampo(ByVal strCampo As String, ByVal Originale As Object, ByVal Valore As Object, ByRef strLog As String, ByRef blnAggiornato As Boolean)
            ' The binary If keeps the stored value when EditValore returns Nothing. Example:
            ' stored "X" with incoming Nothing gives "X"; stored Nothing with incoming Nothing
            ' gives Nothing.
            Dim valoreDB As Object = If(EditValore(Originale, Valore, strLog, blnAggiornato, strCampo), Originale)
            ' The parameter name is "@" followed by the field name, so every strCampo passed in
            ' must exactly match a parameter of comUpdateSingoloArticolo. A remaining Nothing is
            ' sent as DBNull.
            comUpdateSingoloArticolo.Parameters("@" & strCampo).Value = If(valoreDB, DBNull.Value)
        End Sub

#End Region
    End Class
End Class
End Namespace
