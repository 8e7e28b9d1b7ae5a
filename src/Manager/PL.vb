Imports System.IO
Imports System.Data.Common
Imports System.Transactions
Imports DorvoRio.fendalia.common

Namespace Manager

    ''' <summary>
    ''' One packing list: a supplier's delivery note (DDT) for a shop, read from a PL file or built by
    ''' viewCreaPL, with its rows. Salva writes the articles, the archive PLT/PLD and one
    ''' PackingList load movement per row.
    ''' </summary>
    Public Class PL

        ''' <summary>
        ''' Key under which Salva and CancellaPL write their system errors to MyLog.
        ''' </summary>
        Private Const strChiave_Log As String = "PL"

        ''' <summary>
        ''' A row is filled only through AggiungiRiga. Its IDArticolo stays empty until Salva sets
        ''' it from SalvaArticolo, and SalvaRiga and the movement both use that value.
        ''' </summary>
        Public Class RigaPL
            Public Property NumeroOrdine As String
            Public Property AzioneVendita As String
            ''' <summary>
            ''' A percentage. Salva books the movement at Costo * (100 - Sconto) / 100, while PLD
            ''' keeps the undiscounted Costo with Sconto stored beside it.
            ''' </summary>
            Public Property Sconto As Decimal
            Public Property Collezione As String
            Public Property Articolo As String
            Public Property Quantita As Decimal
            Public Property Colore As String
            Public Property Taglia As String
            Public Property Anno As String
            Public Property Stagione As String
            Public Property Marchio As String
            Public Property TipoStagione As String
            Public Property Azione As String
            ''' <summary>
            ''' Date.MinValue means the row has no date of its own, and SalvaRiga then writes the
            ''' header's DataPL.
            ''' </summary>
            Public Property DataDDT As Date
            Public Property NumeroViaggio As String
            ''' <summary>
            ''' When this is empty, SalvaRiga writes the header's NumeroDDT in its place.
            ''' </summary>
            Public Property NumeroDDT As String
            Public Property Riga As Integer
            Public Property Continuativo As String
            Public Property Fascia As String
            Public Property Linea As String
            Public Property Tipologia As String
            Public Property Barcode As String
            Public Property Descrizione As String
            Public Property Gruppo As String
            Public Property Famiglia As String
            Public Property Sesso As String
            Public Property Tema As String
            Public Property Reparto As String
            Public Property Occasione As String
            Public Property Uscita As String
            Public Property Note1 As String
            Public Property Note2 As String
            Public Property Composizione As String
            Public Property Um As String
            Public Property Prezzo As Decimal
            Public Property Costo As Decimal
            Public Property Categoria As Integer
            Public Property Iva As String
            Public Property Modello As String
            ''' <summary>
            ''' Set by Salva to the ID that ArticoliManager.getIDArticolo finds after the article is
            ''' saved.
            ''' </summary>
            Public Property IDArticolo As String
        End Class

        ''' <summary>
        ''' Part of the key that CaricaDatiDaFile uses to group lines and that PLEsistenti uses to
        ''' find earlier copies, together with Negozio, Fornitore and NumeroDDT.
        ''' </summary>
        Public Property DataPL As Date
        Public Property NumeroViaggio As String
        Public Property Negozio As String
        Public Property DescNegozio As String
        ''' <summary>
        ''' Stored in PLT.FilePL. FileLS is used by Salva only when it is non-empty and the file
        ''' exists.
        ''' </summary>
        Public Property FilePL As String
        Public Property FileLS As String
        Public Property NumeroDDT As String
        Public Property Fornitore As String
        Public Property RagioneSociale As String
        Public Property Indirizzo As String
        Public Property Citta As String
        Public Property CAP As String
        Public Property Provincia As String
        Public Property Paese As String
        ''' <summary>
        ''' Salva recomputes this as the sum of the rows' quantities, each converted with CInt, so
        ''' any value passed to the constructor is overwritten.
        ''' </summary>
        Public Property NumeroCapi As Integer
        ''' <summary>
        ''' Salva overwrites this with the identity of the new PLT row before any row is written,
        ''' because SalvaRiga inserts PLD rows under it and the movements use it as their document
        ''' code.
        ''' </summary>
        Public Property IDPLT As Integer
        ''' <summary>
        ''' Empty until Salva runs; after that it holds the name of a statoImportPL value.
        ''' </summary>
        Public Property StatoSalvataggio As String = ""
        ''' <summary>
        ''' Season letter and two-digit year of the rows' articles, e.g. "A24".
        ''' </summary>
        Public Property StagioniAnagrafica As New List(Of String)
        ''' <summary>
        ''' Season letter and year the stock is booked to, e.g. "I24"; when empty each movement takes
        ''' its row's season.
        ''' </summary>
        Public Property StagioniMovimento As New List(Of String)
        ''' <summary>
        ''' Rows in the order they were added; Salva saves articles, PLD rows and movements in this
        ''' order.
        ''' </summary>
        Public Property Righe As New List(Of RigaPL)

        ''' <summary>
        ''' IDNegozio, when given, is the shop the packing list is saved for instead of Negozio.
        ''' </summary>
        Public Sub New(ByVal DataPL As Date, ByVal NumeroViaggio As String, ByVal Negozio As String, ByVal FilePL As String, ByVal FileLS As String,
                       ByVal NumeroDDT As String, ByVal Fornitore As String, ByVal RagioneSociale As String, ByVal Indirizzo As String, ByVal Citta As String,
                       ByVal CAP As String, ByVal Provincia As String, ByVal Paese As String, ByVal NumeroCapi As Integer, ByVal IDPLT As Integer, ByVal IDNegozio As String)
            ' Only Negozio is chosen between two arguments; every other argument is copied as
            ' given.
            Me.DataPL = DataPL
            Me.NumeroViaggio = NumeroViaggio
            ' For example, Negozio "N01" with IDNegozio "N05" saves for N05, and an empty or
            ' Nothing IDNegozio keeps N01.
            Me.Negozio = If(String.IsNullOrEmpty(IDNegozio), Negozio, IDNegozio)
            Me.FilePL = FilePL
            Me.FileLS = FileLS
            Me.NumeroDDT = NumeroDDT
            Me.Fornitore = Fornitore
            Me.RagioneSociale = RagioneSociale
            Me.Indirizzo = Indirizzo
            Me.Citta = Citta
            Me.CAP = CAP
            Me.Provincia = Provincia
            Me.Paese = Paese
            Me.NumeroCapi = NumeroCapi
            Me.IDPLT = IDPLT
        End Sub

        ''' <summary>
        ''' Passes Negozio again as IDNegozio, so that shop is kept. File, DDT and address fields
        ''' start empty and the counters at zero.
        ''' </summary>
        Public Sub New(ByVal Fornitore As String, ByVal NumeroViaggio As String, ByVal DataPL As Date, ByVal Negozio As String)
            Me.New(DataPL, NumeroViaggio, Negozio, "", "", "", Fornitore, "", "", "", "", "", "", 0, 0, Negozio)
        End Sub

        ''' <summary>
        ''' Adds a row; the header takes the DDT number of its first row when it has none, and the
        ''' row's season and year join StagioniAnagrafica.
        ''' </summary>
        Public Sub AggiungiRiga(ByVal NumeroOrdine As String, ByVal AzioneVendita As String, ByVal Sconto As Decimal, ByVal Collezione As String, ByVal Articolo As String,
                                ByVal Quantita As Decimal, ByVal Colore As String, ByVal Taglia As String, ByVal Anno As String, ByVal Stagione As String,
                                ByVal Marchio As String, ByVal TipoStagione As String, ByVal Azione As String, ByVal DataDDT As Date, ByVal NumeroViaggio As String,
                                ByVal NumeroDDT As String, ByVal Riga As Integer, ByVal Continuativo As String, ByVal Fascia As String, ByVal Linea As String,
                                ByVal Tipologia As String, ByVal Barcode As String, ByVal Descrizione As String, ByVal Gruppo As String, ByVal Famiglia As String,
                                ByVal Sesso As String, ByVal Tema As String, ByVal Reparto As String, ByVal Occasione As String, ByVal Uscita As String,
                                ByVal Note1 As String, ByVal Note2 As String, ByVal Composizione As String, ByVal Um As String, ByVal Prezzo As Decimal,
                                ByVal Costo As Decimal, ByVal Categoria As Integer, ByVal Iva As String, ByVal Modello As String)
            ' Every argument is copied to the row unchanged; no value is validated here.
            Righe.Add(New RigaPL With {.NumeroOrdine = NumeroOrdine, .AzioneVendita = AzioneVendita, .Sconto = Sconto, .Collezione = Collezione, .Articolo = Articolo,
                .Quantita = Quantita, .Colore = Colore, .Taglia = Taglia, .Anno = Anno, .Stagione = Stagione, .Marchio = Marchio, .TipoStagione = TipoStagione,
                .Azione = Azione, .DataDDT = DataDDT, .NumeroViaggio = NumeroViaggio, .NumeroDDT = NumeroDDT, .Riga = Riga, .Continuativo = Continuativo,
                .Fascia = Fascia, .Linea = Linea, .Tipologia = Tipologia, .Barcode = Barcode, .Descrizione = Descrizione, .Gruppo = Gruppo, .Famiglia = Famiglia,
                .Sesso = Sesso, .Tema = Tema, .Reparto = Reparto, .Occasione = Occasione, .Uscita = Uscita, .Note1 = Note1, .Note2 = Note2,
                .Composizione = Composizione, .Um = Um, .Prezzo = Prezzo, .Costo = Costo, .Categoria = Categoria, .Iva = Iva, .Modello = Modello})
            ' Only the first row with a DDT number fills the header. Later rows with another
            ' number keep their own, which SalvaRiga writes per row.
            If String.IsNullOrEmpty(Me.NumeroDDT) Then Me.NumeroDDT = NumeroDDT
            ' Key of the first letter of Stagione plus the last two characters of Anno: "A" with
            ' "2024" gives "A24". An empty or Nothing Stagione becomes a space (" 24"), and an
            ' Anno shorter than two characters is taken whole.
            Dim stagAnag As String = If(Stagione, "").PadRight(1).Substring(0, 1) & Right(If(Anno, ""), 2)
            ' Each key is kept once, however many rows share it.
            If Not StagioniAnagrafica.Contains(stagAnag) Then StagioniAnagrafica.Add(stagAnag)
        End Sub

        ''' <summary>
        ''' Saves the packing list. The articles of the rows are created or updated first (with the
        ''' cost, price and VAT of the LS price list when it lists them; VerificaArticoli lets the user
        ''' confirm changed articles); then, in one transaction, an earlier copy of the same DDT
        ''' (shop, supplier, date, DDT number) is removed unless ForzaNuovo, and PLT, PLD and the
        ''' movements are written. StatoSalvataggio ends OK or ERR; errors are logged, not thrown.
        ''' </summary>
        Public Sub Salva(ByVal ForzaNuovo As Boolean, ByVal dtaAzione As Date, ByVal VerificaArticoli As Boolean)
            ' Built before the Try so that both log messages in the Catch can name the DDT, date
            ' and shop.
            Dim descrizione As String = "PL DDT " & NumeroDDT & " del " & DataPL.ToShortDateString & " negozio " & Negozio
            Try
                ' Nothing when no LS file is set or it is missing; SalvaArticolo then keeps each
                ' row's own cost, price and VAT.
                Dim listino As LsbManager = If(Not String.IsNullOrEmpty(FileLS) AndAlso File.Exists(FileLS), New LsbManager(FileLS), Nothing)
                Dim artMng As New ArticoliManager(CFGManager.TipoGestioneArticolo)
                ' Passed ByRef to every artMng.Nuovo call, so the value one call leaves in it
                ' reaches the calls for the following rows.
                Dim conferma As Integer = -1
                ' Articles are saved before the TransactionScope below exists, so they are not
                ' part of it and stay saved when the later steps fail.
                For Each r As RigaPL In Righe
                    r.IDArticolo = SalvaArticolo(artMng, r, listino, dtaAzione, VerificaArticoli, conferma)
                Next

                ' The comparison ignores case, so "server" or "Server" also selects
                ' TipoChiamante.Server; any other mode means Client.
                Dim chiamante As MovimentiManager.TipoChiamante = If(CFGManager.Modalita.ToUpper = "SERVER", MovimentiManager.TipoChiamante.Server, MovimentiManager.TipoChiamante.Client)
                Dim movMng As New MovimentiManager
                ' Commands on the connection opened inside the scope join the transaction. If the
                ' Using ends without scope.Complete, the deletions and all inserts are rolled back
                ' together.
                Using scope As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
                    Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                        ' With ForzaNuovo False, each earlier packing list with the same shop,
                        ' supplier, date and DDT number is deleted with its movements and stock
                        ' first. This runs before the new PLT insert, so the new copy is never
                        ' among them.
                        If Not ForzaNuovo Then
                            For Each esistente As Integer In PLEsistenti(conn)
                                EliminaPL(conn, esistente)
                            Next
                        End If

                        ' The trailing SELECT returns the identity generated by this INSERT, which
                        ' ExecuteScalar reads below.
                        Dim insT As DbCommand = MyCastDB.NuovoCommand("INSERT INTO PLT (IDNegozio, NumeroViaggio, FilePL, Fornitore, Data, UserIns, DataIns, UserMod, DataMod) " &
                            "VALUES (@IDNegozio, @NumeroViaggio, @FilePL, @Fornitore, @Data, @Utente, @DataIns, @Utente2, @DataMod); SELECT CAST(SCOPE_IDENTITY() AS int)", conn)
                        AggiungiParametro(insT, "@IDNegozio", MyCastDB.tipiDati.Testo, 10, Negozio)
                        AggiungiParametro(insT, "@NumeroViaggio", MyCastDB.tipiDati.Testo, 10, If(NumeroViaggio, ""))
                        AggiungiParametro(insT, "@FilePL", MyCastDB.tipiDati.Testo, 255, If(FilePL, ""))
                        AggiungiParametro(insT, "@Fornitore", MyCastDB.tipiDati.Testo, 50, If(Fornitore, ""))
                        AggiungiParametro(insT, "@Data", MyCastDB.tipiDati.Data, 50, DataPL)
                        AggiungiParametro(insT, "@Utente", MyCastDB.tipiDati.Testo, 50, CurrentUser.GetInstance.Nome)
                        AggiungiParametro(insT, "@DataIns", MyCastDB.tipiDati.Data, 50, dtaAzione)
                        AggiungiParametro(insT, "@Utente2", MyCastDB.tipiDati.Testo, 50, CurrentUser.GetInstance.Nome)
                        AggiungiParametro(insT, "@DataMod", MyCastDB.tipiDati.Data, 50, dtaAzione)
                        ' Must be assigned before the row loop, because SalvaRiga reads IDPLT as
                        ' the foreign key.
                        IDPLT = CInt(insT.ExecuteScalar())

                        ' Reset so that a second Salva on the same object does not add the rows
                        ' twice.
                        NumeroCapi = 0
                        For Each r As RigaPL In Righe
                            ' The returned IDPLD is passed as the last constructor argument of the
                            ' movement, next to IDPLT as the document code.
                            Dim idPLD As Integer = SalvaRiga(conn, r, dtaAzione)
                            Dim stagione As String = StagioneMovimento(r)
                            ' Discounted cost rounded to four decimals. For example, Costo 40 with
                            ' Sconto 25 gives 40 * 75 / 100 = 30.0000, and Sconto 0 keeps the cost
                            ' unchanged.
                            Dim costo As Decimal = Math.Round(r.Costo * (100 - r.Sconto) / 100, 4)
                            ' An empty row code falls back to CFGManager.IVA; when leggiIva
                            ' returns Nothing, the movement carries a VAT percentage of 0.
                            Dim iva As IvaManager.Iva = IvaManager.leggiIva(If(r.Iva = "", CFGManager.IVA, r.Iva))
                            ' The quantity goes through CInt, and the season key is split into
                            ' letter and year: "A24" gives "A" and "24". StagioneMovimento returns
                            ' at least one character, so Substring(1) cannot fail here.
                            movMng.nuovo(New MovimentiManager.Movimento(Negozio, r.IDArticolo, CInt(r.Quantita), DataPL, MovimentiManager.Movimento.TipoDocumentoEnum.PackingList,
                                                                        IDPLT.ToString, r.Prezzo, costo, If(iva Is Nothing, 0D, iva.percentuale), stagione.Substring(0, 1),
                                                                        stagione.Substring(1), 0, 1D, r.Categoria, "", idPLD.ToString), chiamante)
                            NumeroCapi += CInt(r.Quantita)
                        Next
                    End Using
                    ' Reached only after every row and movement is written; any exception before
                    ' it leaves the whole save rolled back.
                    scope.Complete()
                End Using
                ' Set only when the article saves and the transaction both succeeded.
                StatoSalvataggio = PLManager.statoImportPL.OK.ToString
            Catch ex As Exception
                ' The exception is logged both as a system error and in the user log under
                ' LogUtentePL, then swallowed, so callers must check StatoSalvataggio.
                StatoSalvataggio = PLManager.statoImportPL.ERR.ToString
                MyLog.SystemError(strChiave_Log, "Errore nel salvataggio della " & descrizione, ex)
                MyLog.UserError(PLManager.LogUtentePL, "Salvataggio " & descrizione & " non riuscito: " & ex.Message)
            End Try
        End Sub

        ''' <summary>
        ''' Season letter (I counts as A, E as P) followed by the year of the movement of the row.
        ''' </summary>
        Private Function StagioneMovimento(ByVal r As RigaPL) As String
            ' Only the first entry of StagioniMovimento is used, for every row. With the list
            ' empty, the key is built from the row as in AggiungiRiga: Stagione "I" with Anno
            ' "2024" gives "I24".
            Dim s As String = If(StagioniMovimento.Count > 0, StagioniMovimento(0), If(r.Stagione, "").PadRight(1).Substring(0, 1) & Right(If(r.Anno, ""), 2))
            ' PadRight(1) guarantees one character, so an empty key yields a space as the letter
            ' instead of throwing.
            Dim lettera As String = s.PadRight(1).Substring(0, 1)
            If lettera = "I" Then lettera = "A"
            If lettera = "E" Then lettera = "P"
            ' For example, "I24" becomes "A24", "E23" becomes "P23" and "P24" is unchanged; an
            ' empty key returns a single space.
            Return lettera & s.PadRight(1).Substring(1)
        End Function

        ''' <summary>
        ''' Creates or updates the row's article and returns its ID. A listed LS entry replaces
        ''' cost, price and VAT; otherwise the row's values are used.
        ''' </summary>
        Private Function SalvaArticolo(ByVal artMng As ArticoliManager, ByVal r As RigaPL, ByVal listino As LsbManager, ByVal dtaAzione As Date,
                                       ByVal VerificaArticoli As Boolean, ByRef conferma As Integer) As String
            Dim costo As Decimal = r.Costo
            Dim prezzo As Decimal = r.Prezzo
            ' An empty row VAT code is replaced by the configured default before the price list
            ' can override it.
            Dim iva As String = If(r.Iva = "", CFGManager.IVA, r.Iva)
            If listino IsNot Nothing Then
                ' Looked up by article code and size only. Colour, year and season play no part,
                ' so every colour of a size gets the same LS values.
                Dim voce As LsbManager.LSBItem = listino.OttieniValori(r.Articolo, r.Taglia)
                ' When the article and size are not in the list, the row values already set above
                ' are kept.
                If voce IsNot Nothing Then
                    costo = voce.Costo
                    prezzo = voce.Prezzo
                    iva = voce.AliquotaIva
                End If
            End If
            ' Each article is built as Visibile and Intero, with modification type PackingList and
            ' an origin derived from the header's Fornitore. Several constructor slots are passed
            ' as empty or Nothing.
            Dim art As New ArticoliManager.Articolo(New ArticoliManager.BarcodeManager.Barcode(r.Barcode), r.Articolo, r.Taglia, r.Colore, r.Descrizione, r.Gruppo, r.Famiglia,
                r.Sesso, r.Linea, r.Tipologia, r.Continuativo, r.Fascia, r.Reparto, r.Tema, r.Occasione, costo, prezzo, ArticoliManager.Articolo.StatoArticolo.Visibile,
                ArticoliManager.Articolo.TipoArticolo.Intero, r.Anno, r.Azione, r.TipoStagione, r.Marchio, "", Nothing, Nothing, Nothing, Nothing, Nothing, r.Stagione,
                r.Uscita, dtaAzione, iva, Fornitore, ArticoliManager.setTipoOrigineDaFornitore(Fornitore, ArticoliManager.Articolo.TipoModifica.PackingList),
                ArticoliManager.Articolo.TipoModifica.PackingList, False, 0, r.Modello, r.Composizione, r.Note1, r.Note2, r.Um)
            artMng.Nuovo(art, True, VerificaArticoli, conferma)
            ' The ID is looked up again by article, size, colour, year and season instead of being
            ' taken from Nuovo.
            Dim id As String = ArticoliManager.getIDArticolo(r.Articolo, r.Taglia, r.Colore, r.Anno, r.Stagione)
            ' Thrown inside Salva's Try, so the save ends with ERR before the transaction opens.
            ' Articles already saved for earlier rows remain.
            If String.IsNullOrEmpty(id) Then Throw New Exception("Articolo " & r.Articolo & " " & r.Taglia & " " & r.Colore & " non creato")
            Return id
        End Function

        ''' <summary>
        ''' Inserts one PLD row under the current IDPLT and returns its new IDPLD.
        ''' </summary>
        Private Function SalvaRiga(ByVal conn As DbConnection, ByVal r As RigaPL, ByVal dtaAzione As Date) As Integer
            Dim ins As DbCommand = MyCastDB.NuovoCommand("INSERT INTO PLD (IDPLT, IDArticolo, CodiceArticolo, Taglia, Colore, Descrizione, BarCode, AzioneVendita, Quantita, Costo, Prezzo, " &
                "Sconto, Dataddt, Numeroddt, NumeroOrdine, Anno, Stagione, Collezione, Marchio, Gruppo, Reparto, Famiglia, UserIns, DataIns) VALUES (@IDPLT, @IDArticolo, @CodiceArticolo, " &
                "@Taglia, @Colore, @Descrizione, @BarCode, @AzioneVendita, @Quantita, @Costo, @Prezzo, @Sconto, @Dataddt, @Numeroddt, @NumeroOrdine, @Anno, @Stagione, @Collezione, " &
                "@Marchio, @Gruppo, @Reparto, @Famiglia, @Utente, @Data); SELECT CAST(SCOPE_IDENTITY() AS int)", conn)
            AggiungiParametro(ins, "@IDPLT", MyCastDB.tipiDati.Intero, 50, IDPLT)
            AggiungiParametro(ins, "@IDArticolo", MyCastDB.tipiDati.Testo, 50, r.IDArticolo)
            ' These six text fields are sent with size 100, and a Nothing value becomes an empty
            ' string.
            For Each campo As String() In New String()() {New String() {"@CodiceArticolo", r.Articolo}, New String() {"@Taglia", r.Taglia}, New String() {"@Colore", r.Colore},
                New String() {"@Descrizione", r.Descrizione}, New String() {"@BarCode", r.Barcode}, New String() {"@AzioneVendita", r.AzioneVendita}}
                AggiungiParametro(ins, campo(0), MyCastDB.tipiDati.Testo, 100, If(campo(1), ""))
            Next
            AggiungiParametro(ins, "@Quantita", MyCastDB.tipiDati.Decimale, 50, r.Quantita)
            AggiungiParametro(ins, "@Costo", MyCastDB.tipiDati.Decimale, 50, r.Costo)
            AggiungiParametro(ins, "@Prezzo", MyCastDB.tipiDati.Decimale, 50, r.Prezzo)
            ' A zero discount is stored as NULL, the same convention ScontaMovimentiPL uses when
            ' it removes a discount.
            AggiungiParametro(ins, "@Sconto", MyCastDB.tipiDati.Decimale, 50, If(r.Sconto = 0, CObj(DBNull.Value), r.Sconto))
            ' A row without its own date (Date.MinValue) takes the header's DataPL.
            AggiungiParametro(ins, "@Dataddt", MyCastDB.tipiDati.Data, 50, If(r.DataDDT = Date.MinValue, DataPL, r.DataDDT))
            ' A row without a DDT number takes the header's. This keeps PLEsistenti, which matches
            ' PLD.Numeroddt against the header number, able to find rows read from a file.
            For Each campo As String() In New String()() {New String() {"@Numeroddt", If(String.IsNullOrEmpty(r.NumeroDDT), NumeroDDT, r.NumeroDDT)},
                New String() {"@NumeroOrdine", r.NumeroOrdine}, New String() {"@Anno", r.Anno}, New String() {"@Stagione", r.Stagione}, New String() {"@Collezione", r.Collezione},
                New String() {"@Marchio", r.Marchio}, New String() {"@Gruppo", r.Gruppo}, New String() {"@Reparto", r.Reparto}, New String() {"@Famiglia", r.Famiglia},
                New String() {"@Utente", CurrentUser.GetInstance.Nome}}
                AggiungiParametro(ins, campo(0), MyCastDB.tipiDati.Testo, 50, If(campo(1), ""))
            Next
            AggiungiParametro(ins, "@Data", MyCastDB.tipiDati.Data, 50, dtaAzione)
            ' SCOPE_IDENTITY in the batch returns the IDPLD of this insert.
            Return CInt(ins.ExecuteScalar())
        End Function

        ''' <summary>
        ''' Earlier packing lists of the same shop, supplier and date that hold this DDT number.
        ''' </summary>
        Private Function PLEsistenti(ByVal conn As DbConnection) As List(Of Integer)
            ' DISTINCT returns each matching PLT once, even when many of its rows carry the DDT
            ' number. A Nothing Fornitore or NumeroDDT is compared as an empty string.
            Dim lista As New List(Of Integer)
            Dim comm As DbCommand = MyCastDB.NuovoCommand("SELECT DISTINCT PLT.IDPLT FROM PLT INNER JOIN PLD ON PLD.IDPLT = PLT.IDPLT " &
                "WHERE PLT.IDNegozio = @IDNegozio AND PLT.Fornitore = @Fornitore AND PLT.Data = @Data AND PLD.Numeroddt = @Numeroddt", conn)
            AggiungiParametro(comm, "@IDNegozio", MyCastDB.tipiDati.Testo, 10, Negozio)
            AggiungiParametro(comm, "@Fornitore", MyCastDB.tipiDati.Testo, 50, If(Fornitore, ""))
            AggiungiParametro(comm, "@Data", MyCastDB.tipiDati.Data, 50, DataPL)
            AggiungiParametro(comm, "@Numeroddt", MyCastDB.tipiDati.Testo, 10, If(NumeroDDT, ""))
            ' The reader is closed before Salva calls EliminaPL for the returned IDs, so no other
            ' command runs on conn while it is open.
            Using dr As DbDataReader = comm.ExecuteReader
                While dr.Read
                    lista.Add(CInt(dr(0)))
                End While
            End Using
            Return lista
        End Function

        ''' <summary>
        ''' Deletes the packing list, its rows, their label records and movements, taking the
        ''' movements' quantities back out of the shops' stock.
        ''' </summary>
        Public Sub CancellaPL(ByVal IDPLT As Integer)
            ' Unlike Salva, failures are rethrown. The parameter IDPLT hides the property, so the
            ' packing list deleted is the one passed, not Me.IDPLT.
            Try
                Using scope As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
                    Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                        EliminaPL(conn, IDPLT)
                    End Using
                    scope.Complete()
                End Using
            Catch ex As Exception
                MyLog.SystemError(strChiave_Log, "Errore nella cancellazione della packing list " & IDPLT, ex)
                Throw New Exception("Errore nella cancellazione della Packing List", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Works inside the caller's transaction on conn and needs no instance state. Stock is
        ''' reverted first, while the movements still exist to supply quantities.
        ''' </summary>
        Private Shared Sub EliminaPL(ByVal conn As DbConnection, ByVal IDPLT As Integer)
            ' Movements are buffered before any update, because the UPDATE commands run on the
            ' same connection the reader is using.
            Dim movimenti As New List(Of Object())
            Dim leggi As DbCommand = MyCastDB.NuovoCommand("SELECT IDNegozio, IDArticolo, Quantita FROM Movimento WHERE TipoDocumento = @Tipo AND CodiceDocumento = @Codice", conn)
            AggiungiParametro(leggi, "@Tipo", MyCastDB.tipiDati.Testo, 50, PLManager.TipoDocumento)
            ' Bound as an integer to match the IDPLT that Salva writes as the movements' document
            ' code.
            AggiungiParametro(leggi, "@Codice", MyCastDB.tipiDati.Intero, 50, IDPLT)
            Using dr As DbDataReader = leggi.ExecuteReader
                While dr.Read
                    ' A NULL quantity is read as 0, so that movement leaves the stock unchanged.
                    movimenti.Add(New Object() {dr("IDNegozio"), dr("IDArticolo"), PLManager.DBNull2Dec(dr("Quantita"))})
                End While
            End Using
            For Each m As Object() In movimenti
                ' Both the PackingList column and GiacenzaTotale drop by the movement's quantity.
                ' For example, 3 pieces turn PackingList 10 into 7. When the article and shop have
                ' no Giacenza row, nothing is updated.
                Dim giac As DbCommand = MyCastDB.NuovoCommand("UPDATE Giacenza SET PackingList = PackingList - @Quantita, GiacenzaTotale = GiacenzaTotale - @Quantita2 " &
                                                              "WHERE IDArticolo = @IDArticolo AND IDNegozio = @IDNegozio", conn)
                ' The same quantity is bound twice, once for each column it is subtracted from.
                AggiungiParametro(giac, "@Quantita", MyCastDB.tipiDati.Decimale, 50, m(2))
                AggiungiParametro(giac, "@Quantita2", MyCastDB.tipiDati.Decimale, 50, m(2))
                AggiungiParametro(giac, "@IDArticolo", MyCastDB.tipiDati.Testo, 50, m(1))
                AggiungiParametro(giac, "@IDNegozio", MyCastDB.tipiDati.Testo, 10, m(0))
                giac.ExecuteNonQuery()
            Next
            ' The order matters: TrackPrint is selected through PLD, so it must go before PLD, and
            ' PLD rows must go before their PLT header.
            For Each sql As String In New String() {"DELETE FROM Movimento WHERE TipoDocumento = @Tipo AND CodiceDocumento = @ID",
                                                    "DELETE FROM TrackPrint WHERE Origine = @Tipo AND IDRiga IN (SELECT IDPLD FROM PLD WHERE IDPLT = @ID)",
                                                    "DELETE FROM PLD WHERE IDPLT = @ID", "DELETE FROM PLT WHERE IDPLT = @ID"}
                Dim canc As DbCommand = MyCastDB.NuovoCommand(sql, conn)
                ' Only the first two statements have @Tipo. Label records use the origin "PL",
                ' while movements use TipoDocumento ("PackingList").
                If sql.Contains("@Tipo") Then
                    AggiungiParametro(canc, "@Tipo", MyCastDB.tipiDati.Testo, 50, If(sql.Contains("TrackPrint"), "PL", PLManager.TipoDocumento))
                End If
                ' Every statement is filtered on the same packing list ID.
                AggiungiParametro(canc, "@ID", MyCastDB.tipiDati.Intero, 50, IDPLT)
                canc.ExecuteNonQuery()
            Next
        End Sub

    End Class

End Namespace
