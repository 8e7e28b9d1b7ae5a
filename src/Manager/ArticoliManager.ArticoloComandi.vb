Imports DorvoRio.Manager.ArticoliManager.Articolo.Articolo2001.RCollezione
Imports DorvoRio.Manager.ArticoliManager.Articolo.Articolo2001.Ordinata
Imports DorvoRio.Manager.ArticoliManager.Articolo.Articolo2001.RContinuativo
Imports DorvoRio.MyCastDB
Imports System.Data.SqlClient
Imports DorvoRio.MyCast
Imports DorvoRio.MyStrumenti
Imports DorvoRio.MyPrinterUtility
Imports DorvoRio.Manager.ArticoliManager.Articolo

Namespace Manager
Partial Public Class ArticoliManager
    Partial Public Class Articolo
        Implements ICloneable
        'Comandi Utilizzati per GESTIONE ARTICOLI

        ''' <summary>
        ''' Prepares every item command once. Values fixed here, such as the visible state, stay on
        ''' the commands for later executions.
        ''' </summary>
        Private Sub Init()


            ' These strings hold SQL text only while Init runs. Each one is passed to
            ' MyCastDB.NuovoCommand, and the command it produces is kept in a member such as
            ' comCountArticolo, which outlives this call and is what later calls execute.
            Dim sELECT_COUNT_ARTICOLO As String
            Dim sELECT_COUNT_ARTICOLISIMILI As String
            Dim sINSERT_ARTICOLO As String
            Dim SELECT_CercaIDArticolo As String
            Dim SELECT_ARTICOLO As String
            Dim SELECT_ARTICOLO_FROM_ID As String
            Dim SELECT_ARTICOLO_FROM_ARTTGCOL As String
            Dim SELECT_ARTICOLO_FROM_BARCODE As String
            Dim SELECT_ARTICOLO_CONSTATO As String
            Dim SELECT_ARTICOLO_FROM_ARTTGCOL_CAMBIOANNOSTAGIONE As String


            ' Set to True right here, so every seasonal branch below always runs and the commands
            ' always carry @Anno and @Stagione. Callers must then fill both before executing.
            appGestioneConStagione = True


            ' Counts visible rows that have exactly this article, size and colour. A result of 0
            ' means no visible row holds that combination; any higher value means one or more do.
            sELECT_COUNT_ARTICOLO = " SELECT COUNT(*) AS Esiste FROM Articolo " _
            & "WHERE (Articolo = @Articolo) " _
            & "AND (Taglia = @Taglia) " _
            & "AND (Colore = @Colore) " _
            & "AND (Articolo.Stato=@StatoArticolo)"

            ' The clause and the two parameters added further down are guarded by the same flag.
            ' Adding one without the other leaves the command with an undeclared or an unused
            ' variable.
            If (appGestioneConStagione) Then
                sELECT_COUNT_ARTICOLO = sELECT_COUNT_ARTICOLO & " AND (Anno = @Anno) AND (Stagione = @Stagione) "
            End If

            ' The command is built from the text as it stands at this point, so any clause has to
            ' be appended before this line. The parameters added next must cover every @name in
            ' that text.
            comCountArticolo = MyCastDB.NuovoCommand(sELECT_COUNT_ARTICOLO)
            ' The third argument is the declared length. The article code allows 50 characters,
            ' and size and colour allow 10 each, matching the same parameters of the other lookups
            ' built below.
            comCountArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", tipiDati.Testo, 50))
            comCountArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Taglia", tipiDati.Testo, 10))
            comCountArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Colore", tipiDati.Testo, 10))
            comCountArticolo.Parameters.Add(MyCastDB.NuovoParametro("@StatoArticolo", tipiDati.Testo, 10))
            If (appGestioneConStagione) Then
                ' Year and season are declared as text of length 5, as in every command in this
                ' method, so they are passed as strings and not as numbers.
                comCountArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Anno", tipiDati.Testo, 5))
                comCountArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Stagione", tipiDati.Testo, 5))
            End If

            ' Fixed once for the command's lifetime. Callers only fill the key parameters, so this
            ' count only ever sees visible items.
            comCountArticolo.Parameters.Item("@StatoArticolo").Value = StatoArticolo2String(StatoArticolo.Visibile)

            ' Both size and colour must differ for a row to count. For example, against (A1, M,
            ' RED), the row (A1, L, BLU) counts, but (A1, L, RED) and (A1, M, BLU) do not.
            sELECT_COUNT_ARTICOLISIMILI = " SELECT COUNT(*) AS Esiste FROM Articolo " _
            & "WHERE (Articolo = @Articolo) " _
            & "AND (Taglia <> @Taglia) " _
            & "AND (Colore <> @Colore) " _
            & "AND (Articolo.Stato=@StatoArticolo)"

            ' The seasonal clause keeps the similar-items count inside one year and season. Rows
            ' of the same article in another season are not counted, even when both their size and
            ' colour differ.
            If (appGestioneConStagione) Then
                sELECT_COUNT_ARTICOLISIMILI = sELECT_COUNT_ARTICOLISIMILI & " AND (Anno = @Anno) AND (Stagione = @Stagione) "
            End If

            ' The parameter set is the same as comCountArticolo's, and the two texts differ only
            ' in the <> tests on size and colour. One set of key values can therefore feed both
            ' counts.
            comCountArticoliSimili = MyCastDB.NuovoCommand(sELECT_COUNT_ARTICOLISIMILI)
            comCountArticoliSimili.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", tipiDati.Testo, 50))
            comCountArticoliSimili.Parameters.Add(MyCastDB.NuovoParametro("@Taglia", tipiDati.Testo, 10))
            comCountArticoliSimili.Parameters.Add(MyCastDB.NuovoParametro("@Colore", tipiDati.Testo, 10))
            comCountArticoliSimili.Parameters.Add(MyCastDB.NuovoParametro("@StatoArticolo", tipiDati.Testo, 10))
            If (appGestioneConStagione) Then
                comCountArticoliSimili.Parameters.Add(MyCastDB.NuovoParametro("@Anno", tipiDati.Testo, 5))
                comCountArticoliSimili.Parameters.Add(MyCastDB.NuovoParametro("@Stagione", tipiDati.Testo, 5))
            End If


            ' As with comCountArticolo, the visible state is set only here and nothing in this
            ' method resets it. A caller who overwrites @StatoArticolo changes it for every later
            ' run of this command.
            comCountArticoliSimili.Parameters.Item("@StatoArticolo").Value = StatoArticolo2String(StatoArticolo.Visibile)

            ' The column list and the VALUES list pair up by position. A column added to one list
            ' must go in the same place in the other and also get a parameter below.
            sINSERT_ARTICOLO = "INSERT INTO Articolo " _
                & "(IDArticolo, Articolo, Taglia, Colore, Descrizione, Gruppo, Famiglia, Sesso, Linea," _
                & " Tipologia, Continuativo, Fascia, Reparto, Tema, Occasione, Costo, " _
                & " Prezzo, Stato, Tipo, DataIns, UserIns, DataMod, UserMod, Anno, Azione, Collezione," _
                & " DataUltimoPrezzo, Marchio, NumStagione, Prezzo1, Prezzo2, Prezzo3, Prezzo4, Prezzo5," _
                & " Stagione, Uscita, StatoPrezzo, LockArticolo, Categoria, StatoPrezzoClient, StampaInStagione, CMP,Iva,TipoCodice,Fornitore, Modello, Composizione, Note1, Note2, Um) " _
                & " VALUES " _
                & " (@IDArticolo,@Articolo,@Taglia,@Colore,@Descrizione,@Gruppo,@Famiglia,@Sesso,@Linea," _
                & "@Tipologia,@Continuativo,@Fascia,@Reparto,@Tema,@Occasione,@Costo,"
            ' The VALUES list is assembled over three statements. The parts have to be joined in
            ' this order so that each placeholder stays in the same position as its column.
            sINSERT_ARTICOLO = sINSERT_ARTICOLO & "@Prezzo,@Stato,@Tipo,@DataIns,@UserIns,@DataMod,@UserMod,@Anno,@Azione,@Collezione,"
            ' @Stagione comes after @Prezzo5, just as Stagione follows Prezzo5 in the column list.
            ' The last entry, @Um, closes the parenthesis opened before @IDArticolo.
            sINSERT_ARTICOLO = sINSERT_ARTICOLO & "@DataUltimoPrezzo,@Marchio,@NumStagione,@Prezzo1,@Prezzo2,@Prezzo3,@Prezzo4,@Prezzo5,@Stagione, " _
                            & " @Uscita,@StatoPrezzo, @LockArticolo, @Categoria, @StatoPrezzoClient, @StampaInStagione, @CMP, @Iva,@TipoCodice,@Fornitore, @Modello, @Composizione, @Note1, @Note2, @Um)"

            ' One parameter is declared for each of the 50 columns, so every placeholder in the
            ' insert text has a matching parameter.
            comInsertArticolo = MyCastDB.NuovoCommand(sINSERT_ARTICOLO)
            ' @IDArticolo has length 50, the same as @IdArticolo in comCercaIdArticolo and
            ' comGetArticoloFromId. An id that fits here also fits those lookups.
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@IDArticolo", tipiDati.Testo, 50))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", tipiDati.Testo, 50))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Taglia", tipiDati.Testo, 10))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Colore", tipiDati.Testo, 10))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Descrizione", tipiDati.Testo, 100))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Gruppo", tipiDati.Testo, 10))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Famiglia", tipiDati.Testo, 10))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Sesso", tipiDati.Testo, 5))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Linea", tipiDati.Testo, 10))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Tipologia", tipiDati.Testo, 10))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Continuativo", tipiDati.Testo, 5))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Fascia", tipiDati.Testo, 5))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Reparto", tipiDati.Testo, 10))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Tema", tipiDati.Testo, 5))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Occasione", tipiDati.Testo, 5))
            ' Costo, Prezzo, Prezzo1 to Prezzo5 and CMP are declared as decimal and not as text,
            ' so they take numeric values.
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Costo", tipiDati.Decimale, 50))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo", tipiDati.Decimale, 50))
            ' @Stato is the state written with the new row. Every lookup prepared below returns
            ' only rows whose Stato equals the visible value, so an item inserted with another
            ' state is not found by them.
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Stato", tipiDati.Testo, 10))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Tipo", tipiDati.Testo, 10))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@DataIns", tipiDati.Data, 50))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@UserIns", tipiDati.Testo, 50))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@DataMod", tipiDati.Data, 50))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@UserMod", tipiDati.Testo, 50))
            ' Year and season are written on every insert, whatever the seasonal flag says.
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Anno", tipiDati.Testo, 5))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Azione", tipiDati.Testo, 50))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Collezione", tipiDati.Testo, 5))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@DataUltimoPrezzo", tipiDati.Data, 50))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Marchio", tipiDati.Testo, 10))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@NumStagione", tipiDati.Testo, 5))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo1", tipiDati.Decimale, 50))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo2", tipiDati.Decimale, 50))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo3", tipiDati.Decimale, 50))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo4", tipiDati.Decimale, 50))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo5", tipiDati.Decimale, 50))
            ' @Stagione has the same length 5 as in the seasonal clauses of the lookups. A value
            ' inserted here can therefore be searched with those same parameters.
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Stagione", tipiDati.Testo, 5))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Uscita", tipiDati.Testo, 5))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@StatoPrezzo", tipiDati.Testo, 10))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@LockArticolo", tipiDati.Testo, 10))
            ' Categoria is the only integer parameter of the insert.
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Categoria", tipiDati.Intero, 50))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@StatoPrezzoClient", tipiDati.Testo, 10))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@StampaInStagione", tipiDati.Testo, 10))
            ' CMP
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@CMP", tipiDati.Decimale, 50))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Iva", tipiDati.Testo, 50))
            ' TipoCodice and Fornitore are set here only when a row is inserted.
            ' comSetTipoCodiceDaFornitoreArticolo later rewrites both together for a whole
            ' article.
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@TipoCodice", tipiDati.Testo, 5))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Fornitore", tipiDati.Testo, 5))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Modello", tipiDati.Testo, 5))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Composizione", tipiDati.Testo, 5))
            ' Note1 and Note2 allow 100 characters, like Descrizione. The code columns around them
            ' allow 5.
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Note1", tipiDati.Testo, 100))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Note2", tipiDati.Testo, 100))
            comInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Um", tipiDati.Testo, 5))

            ' Unlike the other lookups, this has no Stato filter, so an id held by an item in any
            ' state counts.
            SELECT_CercaIDArticolo = " SELECT COUNT(*) AS Esiste FROM Articolo " _
                        & "WHERE (IdArticolo = @IdArticolo) "
            ' The result is a count, so 0 means no row of any state has this id, and any other
            ' value means at least one does.
            comCercaIdArticolo = MyCastDB.NuovoCommand(SELECT_CercaIDArticolo)
            comCercaIdArticolo.Parameters.Add(MyCastDB.NuovoParametro("@IdArticolo", tipiDati.Testo, 50))

            ' The same column list is repeated in every select below. A new column on the insert
            ' must be added to each copy separately.
            SELECT_ARTICOLO = "SELECT IDArticolo, Articolo, Taglia, Colore, Descrizione, Gruppo, Famiglia, Sesso, Linea," _
                            & " Tipologia, Continuativo, Fascia, Reparto, Tema, Occasione, Costo, " _
                            & " Prezzo, Stato, Tipo, DataIns, DataMod, UserIns, UserMod, Anno," _
                            & " Azione, Collezione, DataUltimoPrezzo, Marchio, NumStagione," _
                            & " Prezzo1, Prezzo2, " _
                            & " Prezzo3, Prezzo4, Prezzo5, Stagione, Uscita, StatoPrezzo, LockArticolo," _
                            & " Categoria, StatoPrezzoClient, StampaInStagione, CMP, Iva, TipoCodice, Fornitore," _
                            & " Modello, Composizione, Note1, Note2, Um" _
                            & " FROM Articolo " _
                            & " WHERE (Articolo = @Articolo) AND (Taglia = @Taglia) AND (Colore = @Colore) AND (Articolo.Stato=@StatoArticolo)"


            ' With the seasonal clause, the same article, size and colour can appear once for each
            ' year and season. This lookup returns only the visible row for the year and season
            ' passed in.
            If (appGestioneConStagione) Then
                SELECT_ARTICOLO = SELECT_ARTICOLO & " AND (Anno = @Anno) AND (Stagione = @Stagione) "
            End If

            ' Positions 20 to 23 of each returned row hold DataIns, DataMod, UserIns and UserMod.
            ' The insert lists UserIns before DataMod, so reading a row by position has to follow
            ' this select list and not the insert's.
            comGetArticolo = MyCastDB.NuovoCommand(SELECT_ARTICOLO)
            comGetArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", tipiDati.Testo, 50))
            comGetArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Taglia", tipiDati.Testo, 10))
            comGetArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Colore", tipiDati.Testo, 10))
            comGetArticolo.Parameters.Add(MyCastDB.NuovoParametro("@StatoArticolo", tipiDati.Testo, 10))
            If (appGestioneConStagione) Then
                comGetArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Anno", tipiDati.Testo, 5))
                comGetArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Stagione", tipiDati.Testo, 5))
            End If
            comGetArticolo.Parameters.Item("@StatoArticolo").Value = StatoArticolo2String(StatoArticolo.Visibile)


            ' Looks up by id but still requires the visible state, so an item in another state
            ' returns no row here even though comCercaIdArticolo counts it.
            SELECT_ARTICOLO_FROM_ID = "SELECT IDArticolo, Articolo, Taglia, Colore, Descrizione, Gruppo, Famiglia, Sesso, Linea," _
                 & " Tipologia, Continuativo, Fascia, Reparto, Tema, Occasione, Costo, " _
                 & " Prezzo, Stato, Tipo, DataIns, DataMod, UserIns, UserMod, Anno," _
                 & " Azione, Collezione, DataUltimoPrezzo, Marchio, NumStagione," _
                 & " Prezzo1, Prezzo2, " _
                 & " Prezzo3, Prezzo4, Prezzo5, Stagione, Uscita, StatoPrezzo, LockArticolo," _
                 & " Categoria, StatoPrezzoClient, StampaInStagione, CMP, Iva, TipoCodice, Fornitore," _
                 & " Modello, Composizione, Note1, Note2, Um" _
                 & " FROM Articolo" _
                 & " WHERE (IdArticolo = @IdArticolo) AND (Articolo.Stato=@StatoArticolo)"
            ' No seasonal clause is added to this command, so the id together with the visible
            ' state is the whole filter.
            comGetArticoloFromId = MyCastDB.NuovoCommand(SELECT_ARTICOLO_FROM_ID)
            comGetArticoloFromId.Parameters.Add(MyCastDB.NuovoParametro("@IdArticolo", tipiDati.Testo, 50))
            comGetArticoloFromId.Parameters.Add(MyCastDB.NuovoParametro("@StatoArticolo", tipiDati.Testo, 10))
            comGetArticoloFromId.Parameters.Item("@StatoArticolo").Value = StatoArticolo2String(StatoArticolo.Visibile)

            ' This has the same column list and key as SELECT_ARTICOLO, but it is prepared as a
            ' separate command object. Each of the two can be filled and run without touching the
            ' other's parameter values.
            SELECT_ARTICOLO_FROM_ARTTGCOL = "SELECT IDArticolo, Articolo, Taglia, Colore, Descrizione, Gruppo, Famiglia, Sesso, Linea," _
                  & " Tipologia, Continuativo, Fascia, Reparto, Tema, Occasione, Costo, " _
                  & " Prezzo, Stato, Tipo, DataIns, DataMod, UserIns, UserMod, Anno," _
                  & " Azione, Collezione, DataUltimoPrezzo, Marchio, NumStagione," _
                  & " Prezzo1, Prezzo2, " _
                  & " Prezzo3, Prezzo4, Prezzo5, Stagione, Uscita, StatoPrezzo, LockArticolo," _
                  & " Categoria, StatoPrezzoClient, StampaInStagione, CMP, Iva, TipoCodice, Fornitore," _
                  & " Modello, Composizione, Note1, Note2, Um" _
                  & " FROM Articolo" _
                  & " WHERE (Articolo = @Articolo) AND (Taglia = @Taglia) AND (Colore = @Colore) AND (Articolo.Stato=@StatoArticolo)"

            If (appGestioneConStagione) Then
                SELECT_ARTICOLO_FROM_ARTTGCOL = SELECT_ARTICOLO_FROM_ARTTGCOL & " AND (Anno = @Anno) AND (Stagione = @Stagione) "
            End If

            comGetArticoloFromArtTgCol = MyCastDB.NuovoCommand(SELECT_ARTICOLO_FROM_ARTTGCOL)
            comGetArticoloFromArtTgCol.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", tipiDati.Testo, 50))
            comGetArticoloFromArtTgCol.Parameters.Add(MyCastDB.NuovoParametro("@Taglia", tipiDati.Testo, 50))
            comGetArticoloFromArtTgCol.Parameters.Add(MyCastDB.NuovoParametro("@Colore", tipiDati.Testo, 50))
            comGetArticoloFromArtTgCol.Parameters.Add(MyCastDB.NuovoParametro("@StatoArticolo", tipiDati.Testo, 10))
            If (appGestioneConStagione) Then
                comGetArticoloFromArtTgCol.Parameters.Add(MyCastDB.NuovoParametro("@Anno", tipiDati.Testo, 5))
                comGetArticoloFromArtTgCol.Parameters.Add(MyCastDB.NuovoParametro("@Stagione", tipiDati.Testo, 5))
            End If
            comGetArticoloFromArtTgCol.Parameters.Item("@StatoArticolo").Value = StatoArticolo2String(StatoArticolo.Visibile)

            ' Returns one row per matching Barcode row, so one barcode can yield more than one
            ' item. Only visible items are returned.
            SELECT_ARTICOLO_FROM_BARCODE = "SELECT IDArticolo, Articolo, Taglia, Colore, Descrizione, Gruppo, Famiglia, Sesso, Linea," _
                 & " Tipologia, Continuativo, Fascia, Reparto, Tema, Occasione, Costo, " _
                 & " Prezzo, Stato, Tipo, DataIns, DataMod, UserIns, UserMod, Anno," _
                 & " Azione, Collezione, DataUltimoPrezzo, Marchio, NumStagione," _
                 & " Prezzo1, Prezzo2, " _
                 & " Prezzo3, Prezzo4, Prezzo5, Stagione, Uscita, StatoPrezzo, LockArticolo," _
                 & " Categoria, StatoPrezzoClient, StampaInStagione, CMP, Iva, TipoCodice, Fornitore," _
                 & " Modello, Composizione, Note1, Note2, Um" _
                 & " FROM Articolo INNER JOIN BARCODE On Barcode.IdArticolo=Articolo.IdArticolo " _
                 & " WHERE (Barcode.Barcode = @Barcode) AND (Articolo.Stato=@StatoArticolo)"


            ' @Barcode is compared for equality with Barcode.Barcode. The inner join returns only
            ' barcodes whose IdArticolo matches a row in Articolo.
            comGetArticoliFromBarcode = MyCastDB.NuovoCommand(SELECT_ARTICOLO_FROM_BARCODE)
            comGetArticoliFromBarcode.Parameters.Add(MyCastDB.NuovoParametro("@Barcode", tipiDati.Testo, 50))
            comGetArticoliFromBarcode.Parameters.Add(MyCastDB.NuovoParametro("@StatoArticolo", tipiDati.Testo, 10))
            comGetArticoliFromBarcode.Parameters.Item("@StatoArticolo").Value = StatoArticolo2String(StatoArticolo.Visibile)

            ' The @Stato_Figlio parameter filters the Tipo column, while Stato stays fixed to
            ' visible through @StatoArticolo.
            SELECT_ARTICOLO_CONSTATO = "SELECT IDArticolo, Articolo, Taglia, Colore, Descrizione, Gruppo, Famiglia, Sesso, Linea," _
                      & " Tipologia, Continuativo, Fascia, Reparto, Tema, Occasione, Costo, " _
                      & " Prezzo, Stato, Tipo, DataIns, DataMod, UserIns, UserMod, Anno," _
                      & " Azione, Collezione, DataUltimoPrezzo, Marchio, NumStagione," _
                      & " Prezzo1, Prezzo2, " _
                      & " Prezzo3, Prezzo4, Prezzo5, Stagione, Uscita, StatoPrezzo, LockArticolo," _
                      & " Categoria, StatoPrezzoClient, StampaInStagione, CMP, Iva, TipoCodice, Fornitore," _
                      & " Modello, Composizione, Note1, Note2 ,Um" _
                      & " FROM Articolo" _
            & " WHERE (Articolo = @Articolo) AND (Taglia = @Taglia) AND (Colore = @Colore) AND (Tipo = @Stato_Figlio) " _
            & " AND (Articolo.Stato=@StatoArticolo)"
            ' The year and season filter is appended after the state test, which keeps the text
            ' ending the same way as the other seasonal lookups.
            If (appGestioneConStagione) Then
                SELECT_ARTICOLO_CONSTATO = SELECT_ARTICOLO_CONSTATO & " AND (Anno = @Anno) AND (Stagione = @Stagione) "
            End If


            ' The key parameters come first, then @Stato_Figlio for the Tipo value. Only
            ' @StatoArticolo is given a value in this method.
            comGetArticoliConStato = MyCastDB.NuovoCommand(SELECT_ARTICOLO_CONSTATO)
            comGetArticoliConStato.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", tipiDati.Testo, 50))
            comGetArticoliConStato.Parameters.Add(MyCastDB.NuovoParametro("@Taglia", tipiDati.Testo, 10))
            comGetArticoliConStato.Parameters.Add(MyCastDB.NuovoParametro("@Colore", tipiDati.Testo, 10))
            comGetArticoliConStato.Parameters.Add(MyCastDB.NuovoParametro("@Stato_Figlio", tipiDati.Testo, 10))
            comGetArticoliConStato.Parameters.Add(MyCastDB.NuovoParametro("@StatoArticolo", tipiDati.Testo, 10))
            If (appGestioneConStagione) Then
                comGetArticoliConStato.Parameters.Add(MyCastDB.NuovoParametro("@Anno", tipiDati.Testo, 5))
                comGetArticoliConStato.Parameters.Add(MyCastDB.NuovoParametro("@Stagione", tipiDati.Testo, 5))
            End If
            comGetArticoliConStato.Parameters.Item("@StatoArticolo").Value = StatoArticolo2String(StatoArticolo.Visibile)


            ' Matches on Articolo only, so the lock changes on every size, colour, year, season
            ' and state of that article, not on a single item.
            comSetLockArticolo = MyCastDB.NuovoCommand("UPDATE Articolo SET " _
                    & " LockArticolo=@LockArticolo," _
                    & " UserMod=@UserMod," _
                    & " DataMod=@DataMod " _
                    & " WHERE Articolo=@Articolo")
            ' @UserMod and @DataMod are written on every row the update matches. All rows of the
            ' article therefore end with the same user and modification time.
            comSetLockArticolo.Parameters.Add(MyCastDB.NuovoParametro("@LockArticolo", tipiDati.Testo, 10))
            comSetLockArticolo.Parameters.Add(MyCastDB.NuovoParametro("@UserMod", tipiDati.Testo, 50))
            comSetLockArticolo.Parameters.Add(MyCastDB.NuovoParametro("@DataMod", tipiDati.Data, 50))
            comSetLockArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", tipiDati.Testo, 50))


            ' Builds TipoCodice from the new supplier. A null or empty @Fornitore gives 'R'. 'B'
            ' gives 'A' only when the stored supplier is null or 'B' and the stored code is null
            ' or 'A', and 'B' otherwise. Any other supplier gives 'N'. For example, a row with
            ' supplier 'X' and @Fornitore 'Y' ends with Fornitore 'Y' and TipoCodice 'N'. ISNULL
            ' makes a null and an empty @Fornitore behave the same.
            comSetTipoCodiceDaFornitoreArticolo = MyCastDB.NuovoCommand("UPDATE Articolo SET " _
                    & " TipoCodice=(case ISNULL(@fornitore,'')" _
                                    & " when 'B' then (case when isnull(fornitore,'B')='B' and isnull(tipocodice,'A')='A' then 'A' else 'B' end)" _
                                    & " when '' then 'R'" _
                                    & " else 'N' " _
                                & " end)," _
                    & " Fornitore=@Fornitore," _
                    & " UserMod=@UserMod," _
                    & " DataMod=@DataMod  " _
                    & " WHERE Articolo=@Articolo and (isnull(fornitore,'') <> ISNULL(@fornitore,'')" _
                            & " or isnull(tipocodice,'') <> (" _
                                                                & " case ISNULL(@fornitore,'')" _
                                                                    & " when 'B' then (case when isnull(fornitore,'B')='B' and tipocodice='A' then 'A' else 'B' end)" _
                                                                    & " when '' then 'R'" _
                                                                    & " else 'N' " _
                                                                & " end))")
            ' The WHERE clause skips rows already in their target state. With @Fornitore 'B', a
            ' row with Fornitore 'B' and TipoCodice 'A' computes 'A' again and is left alone. With
            ' a null @Fornitore, a row with a null Fornitore and TipoCodice 'R' is also skipped.
            ' UserMod and DataMod therefore change only on rows whose supplier or code actually
            ' changes.
            comSetTipoCodiceDaFornitoreArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Fornitore", tipiDati.Testo, 5))
            comSetTipoCodiceDaFornitoreArticolo.Parameters.Add(MyCastDB.NuovoParametro("@UserMod", tipiDati.Testo, 50))
            comSetTipoCodiceDaFornitoreArticolo.Parameters.Add(MyCastDB.NuovoParametro("@DataMod", tipiDati.Data, 50))
            comSetTipoCodiceDaFornitoreArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", tipiDati.Testo, 50))


            ' Matches on IDArticolo, so only the one item changes, unlike the article-wide updates
            ' around it.
            comSetStatoArticolo = MyCastDB.NuovoCommand("UPDATE Articolo SET" _
            & " Stato=@Stato," _
            & " UserMod=@UserMod," _
            & " DataMod=@DataMod " _
            & " WHERE IDArticolo=@IDArticolo ")
            ' Setting @Stato to a value other than visible takes the item out of every
            ' visible-only lookup prepared above, while comCercaIdArticolo still counts its id.
            comSetStatoArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Stato", tipiDati.Testo, 10))
            comSetStatoArticolo.Parameters.Add(MyCastDB.NuovoParametro("@UserMod", tipiDati.Testo, 50))
            comSetStatoArticolo.Parameters.Add(MyCastDB.NuovoParametro("@DataMod", tipiDati.Data, 50))
            comSetStatoArticolo.Parameters.Add(MyCastDB.NuovoParametro("@IDArticolo", tipiDati.Testo, 50))

            ' Like the lock update, this matches on Articolo alone and changes the price state of
            ' every row of the article, whatever its Stato.
            comSetStatoPrezzoArticolo = MyCastDB.NuovoCommand("UPDATE Articolo SET" & _
            " StatoPrezzo=@StatoPrezzo," & _
            " UserMod=@UserMod," & _
            " DataMod=@DataMod " & _
            " WHERE Articolo=@Articolo")
            ' One run stamps the same StatoPrezzo, UserMod and DataMod on all rows of the article.
            comSetStatoPrezzoArticolo.Parameters.Add(MyCastDB.NuovoParametro("@StatoPrezzo", tipiDati.Testo, 10))
            comSetStatoPrezzoArticolo.Parameters.Add(MyCastDB.NuovoParametro("@UserMod", tipiDati.Testo, 50))
            comSetStatoPrezzoArticolo.Parameters.Add(MyCastDB.NuovoParametro("@DataMod", tipiDati.Data, 50))
            comSetStatoPrezzoArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", tipiDati.Testo, 50))

            ' Matches on IDArticolo, so the move to a new year and season touches one item.
            ' comCercaPerCambioAnnoStagione can count the target combination beforehand.
            comSetAnnoStagioneArticolo = MyCastDB.NuovoCommand("UPDATE Articolo SET" & _
                " Anno=@Anno," & _
                " Stagione=@Stagione," & _
                " UserMod=@UserMod," & _
                " DataMod=@DataMod " & _
                " WHERE IDArticolo=@IDArticolo")
            ' The command itself does not check the target key. The update runs whether or not a
            ' visible row already holds the new year and season for the same article, size and
            ' colour.
            comSetAnnoStagioneArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Anno", tipiDati.Testo, 5))
            comSetAnnoStagioneArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Stagione", tipiDati.Testo, 5))
            comSetAnnoStagioneArticolo.Parameters.Add(MyCastDB.NuovoParametro("@UserMod", tipiDati.Testo, 50))
            comSetAnnoStagioneArticolo.Parameters.Add(MyCastDB.NuovoParametro("@DataMod", tipiDati.Data, 50))
            comSetAnnoStagioneArticolo.Parameters.Add(MyCastDB.NuovoParametro("@IDArticolo", tipiDati.Testo, 50))

            ' Always filters on year and season, whatever appGestioneConStagione says, so this
            ' count can check a target year and season independently of the seasonal flag.
            SELECT_ARTICOLO_FROM_ARTTGCOL_CAMBIOANNOSTAGIONE = " SELECT COUNT(*) AS Esiste FROM Articolo " _
                                                & "WHERE (Articolo = @Articolo) AND (Taglia = @Taglia) AND (Colore = @Colore) AND " _
                                                & " (Anno = @Anno) AND (Stagione = @Stagione) AND (Articolo.Stato=@StatoArticolo)"
            ' The state is fixed to visible, so a row in another state that already holds the
            ' target year and season is not counted.
            comCercaPerCambioAnnoStagione = MyCastDB.NuovoCommand(SELECT_ARTICOLO_FROM_ARTTGCOL_CAMBIOANNOSTAGIONE)
            comCercaPerCambioAnnoStagione.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", tipiDati.Testo, 50))
            comCercaPerCambioAnnoStagione.Parameters.Add(MyCastDB.NuovoParametro("@Taglia", tipiDati.Testo, 10))
            comCercaPerCambioAnnoStagione.Parameters.Add(MyCastDB.NuovoParametro("@Colore", tipiDati.Testo, 10))
            comCercaPerCambioAnnoStagione.Parameters.Add(MyCastDB.NuovoParametro("@Anno", tipiDati.Testo, 5))
            comCercaPerCambioAnnoStagione.Parameters.Add(MyCastDB.NuovoParametro("@Stagione", tipiDati.Testo, 5))
            comCercaPerCambioAnnoStagione.Parameters.Add(MyCastDB.NuovoParametro("@StatoArticolo", tipiDati.Testo, 10))
            comCercaPerCambioAnnoStagione.Parameters.Item("@StatoArticolo").Value = StatoArticolo2String(StatoArticolo.Visibile)

            ' This string is declared apart from the block at the top and is used only for the
            ' count built right after it.
            Dim sELECT_COUNT_ARTICOLOCONTINUATIVO As String

            ' This count has no Anno or Stagione clause, even when appGestioneConStagione is True.
            ' Visible rows of every season count as long as Continuativo matches.
            sELECT_COUNT_ARTICOLOCONTINUATIVO = " SELECT COUNT(*) AS Esiste FROM Articolo " _
            & "WHERE (Articolo = @Articolo) " _
            & "AND (Taglia = @Taglia) " _
            & "AND (Colore = @Colore) " _
            & "AND (Articolo.Stato=@StatoArticolo) " _
            & "AND (Continuativo=@Continuativo)"

            ' Two of the five parameters get their values in Init, the state and @Continuativo. A
            ' caller therefore fills only article, size and colour before running the count.
            comCountArticoloContinuativo = MyCastDB.NuovoCommand(sELECT_COUNT_ARTICOLOCONTINUATIVO)
            comCountArticoloContinuativo.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", tipiDati.Testo, 50))
            comCountArticoloContinuativo.Parameters.Add(MyCastDB.NuovoParametro("@Taglia", tipiDati.Testo, 10))
            comCountArticoloContinuativo.Parameters.Add(MyCastDB.NuovoParametro("@Colore", tipiDati.Testo, 10))
            comCountArticoloContinuativo.Parameters.Add(MyCastDB.NuovoParametro("@StatoArticolo", tipiDati.Testo, 10))
            comCountArticoloContinuativo.Parameters.Add(MyCastDB.NuovoParametro("@Continuativo", tipiDati.Testo, 5))
            ' The value is copied into the parameter once, here, so a later change to
            ' strCONTINUATIVO does not reach this command unless the parameter is set again.
            comCountArticoloContinuativo.Parameters("@Continuativo").Value = strCONTINUATIVO
            comCountArticoloContinuativo.Parameters.Item("@StatoArticolo").Value = StatoArticolo2String(StatoArticolo.Visibile)


            ' Runs after every command above has been built.
            InizializzaComUpdateSingoloArticolo()

        End Sub

     
    End Class
End Class
End Namespace
