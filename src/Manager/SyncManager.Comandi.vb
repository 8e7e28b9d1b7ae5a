' Builds every SQL command that SyncManager uses to move data between this database and the store
' clients, and stores each one in a command field of the partial class. The commands come in four
' groups. Full reads return everything for a store, or for all stores. "Ultimi/Ultime" reads
' return only rows inserted or changed after @DataRichiesta. "Mod...PerServer" updates move rows
' whose SyncCS is 'NEW' to 'SPE'. "PerServer" reads collect the flagged rows. init only prepares
' the commands and declares their parameters, so @IDNegozio, @DataRichiesta and @Annullata must be
' given values before a command runs. The CFGManager settings are read once, at build time.
Imports DorvoRio.Utility
Imports Microsoft
Imports System.Linq
Imports DorvoRio.Data
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.Data.Linq
Imports System.ServiceModel

Namespace Manager
Partial Public Class SyncManager

    ''' <summary>
    ''' Runs once and fills all the command fields. CFGManager.CambioPrezzoSyncAbilitato,
    ''' CambioPrezzoSyncCampo and IVA are written into the SQL text at this point, so a later change
    ''' to those settings has no effect until init runs again.
    ''' </summary>
    Private Sub init()
        ' Reads the whole Cliente table with no store filter, so every client sees the same
        ' customer list.
        cmdPossessoriNegoziPerClient = MyCastDB.NuovoCommand("SELECT IDCliente, RagioneSociale, PIva, Indirizzo, Citta, Provincia, CAP, Paese, Telefono, Fax, EMail, IndirizzoDestMerce, CittaDestMerce, ProvinciaDestMerce, CAPDestMerce, PaeseDestMerce, Note, Note1, Codice, Tipo, CodiceFiscale, Iva, Pagamento, CapitaleSociale, IscrizioneRegistro FROM Cliente")
        ' The ISNULL wrappers turn NULL contact fields into empty strings and NULL flags into 0. A
        ' Negozio row with no Fax therefore comes back with Fax = '', not DBNull. The query has no
        ' WHERE, so every store is returned.
        cmdNegoziPerClient = MyCastDB.NuovoCommand("SELECT IDNegozio, IDCliente, Descrizione, Indirizzo, Citta, CAP, Provincia, Paese, Selezionato, ISNULL(Telefono,'') AS Telefono, ISNULL(Fax,'') AS Fax, ISNULL(Mail,'') AS Mail, ISNULL(Referente,'') AS Referente, ISNULL(ExportWeb,0) AS ExportWeb, ISNULL(Disabilitato,0) AS Disabilitato, Iva, Lingua FROM Negozio")
        ' Operators are limited to one store by @IDNegozio, declared on the next line as a text
        ' parameter of size 10.
        cmdOperatoriPerClient = MyCastDB.NuovoCommand("SELECT IDOperatore, IDNegozio, Commesso, ISNULL(Codice,'') AS Codice, [Password] FROM Operatore WHERE " & " IDNegozio = @IDNegozio ")
        cmdOperatoriPerClient.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
        ' Seasons are filtered by store in the same way as operators, including the audit columns
        ' UserIns, DataIns, UserMod and DataMod.
        cmdStagioniPerClient = MyCastDB.NuovoCommand("SELECT IDStagione,IDNegozio,DataInizio,DataFine,Anno,Stagione,Nota1,Nota2,Nota3,UserIns,DataIns,UserMod,DataMod FROM Stagione WHERE " & " IDNegozio = @IDNegozio ")
        cmdStagioniPerClient.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
        ' If Descrizione is NULL, the code is used in its place, so a Desvar row with Codice 'X'
        ' and no description reads back as Descrizione 'X'. A missing Sequenza becomes -99.
        cmdDesVarPerClient = MyCastDB.NuovoCommand("SELECT ID, Chiave, Codice, ISNULL(Descrizione,Codice) AS Descrizione, ISNULL(Sequenza,-99) AS Sequenza, UserIns, DataIns, UserMod, DataMod, Lingue, Note FROM Desvar ")
        ' Reads the VAT table in full, with no store filter and no date filter.
        cmdIvaPerClient = MyCastDB.NuovoCommand("SELECT cod_iva, des_iva, prc_iva, prc_indetraibile, flg_iva_esente, flg_plafond, UserIns, DataIns, UserMod, DataMod FROM tblIva ")
        ' Returns the Desvar Chiave and Codice of each brand linked to the store. The link goes
        ' through MarchioNegozio.IDMarchio = Desvar.ID, so a brand with no Desvar row is left out
        ' by the inner join.
        cmdMarchioNegozioPerClient = MyCastDB.NuovoCommand("SELECT MarchioNegozio.IDNegozio, Desvar.Chiave, DesVar.Codice FROM ( MarchioNegozio INNER JOIN Desvar ON MarchioNegozio.IDMarchio = Desvar.ID ) WHERE MarchioNegozio.IDNegozio = @IDNegozio")
        cmdMarchioNegozioPerClient.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))

        ' sPrezzo holds the SELECT fragment that yields the Prezzo column. It is built once and
        ' reused in all the Articolo queries below, so every one of them prices articles the same
        ' way.
        Dim sPrezzo As String
        ' When the setting is on, the price column named in CambioPrezzoSyncCampo replaces Prezzo,
        ' unless its value is 0.0. For example, if the setting names Prezzo1, a row with Prezzo 50
        ' and Prezzo1 40 returns 40, while a row with Prezzo1 0.0 returns 50.
        If CFGManager.CambioPrezzoSyncAbilitato Then
            ' The configured column name is written straight into the SQL text, so it must name a
            ' column that is visible from Articolo (and from Giacenza in the joined queries), or
            ' the command fails when it runs.
            sPrezzo = " CASE WHEN " & CFGManager.CambioPrezzoSyncCampo & " = 0.0 THEN Prezzo ELSE " & CFGManager.CambioPrezzoSyncCampo & " END  as Prezzo "
        Else
            ' With the setting off, the query returns the stored Articolo.Prezzo unchanged, still
            ' aliased as Prezzo so readers see the same column name either way.
            sPrezzo = " Articolo.Prezzo as Prezzo "
        End If

        ' Reads all articles with no store filter. When Articolo.Iva is NULL, CFGManager.IVA is
        ' written into the SQL as a literal. If that setting is 22, a row with no Iva comes back
        ' with Iva 22.
        cmdTuttiArticoliPerClient = MyCastDB.NuovoCommand("SELECT Articolo.IDArticolo, Articolo.Articolo, Articolo.Taglia, Articolo.Colore, Articolo.Descrizione, Articolo.Gruppo, Articolo.Famiglia, Articolo.Sesso, Articolo.Linea, Articolo.Tipologia, Articolo.Continuativo, Articolo.Fascia, Articolo.Reparto, Articolo.Tema, Articolo.Occasione, Articolo.Costo, " _
                & sPrezzo & ", Articolo.Stato, Articolo.Tipo, Articolo.Prezzo1, Articolo.Prezzo2, Articolo.Prezzo3, Articolo.Prezzo4, Articolo.Prezzo5, Articolo.DataUltimoPrezzo, Articolo.Anno, Articolo.Stagione, Articolo.NumStagione, Articolo.Collezione, Articolo.Marchio, Articolo.Uscita, Articolo.Azione, Articolo.UserIns, Articolo.DataIns, Articolo.UserMod, Articolo.DataMod, Articolo.StatoPrezzo, Articolo.LockArticolo, Articolo.Categoria, ISNULL(Articolo.Iva," & CFGManager.IVA & ") AS Iva, Modello, Composizione, Note1, Note2, Um FROM Articolo ")
        ' Limits articles to those with a Giacenza row for the store, via the inner join. An
        ' article with no stock record for that store is never sent to it.
        cmdArticoliPerClient = MyCastDB.NuovoCommand("SELECT Articolo.IDArticolo, Articolo.Articolo, Articolo.Taglia, Articolo.Colore, Articolo.Descrizione, Articolo.Gruppo, Articolo.Famiglia, Articolo.Sesso, Articolo.Linea, Articolo.Tipologia, Articolo.Continuativo, Articolo.Fascia, Articolo.Reparto, Articolo.Tema, Articolo.Occasione, Articolo.Costo, " _
                & sPrezzo & ", Articolo.Stato, Articolo.Tipo, Articolo.Prezzo1, Articolo.Prezzo2, Articolo.Prezzo3, Articolo.Prezzo4, Articolo.Prezzo5, Articolo.DataUltimoPrezzo, Articolo.Anno, Articolo.Stagione, Articolo.NumStagione, Articolo.Collezione, Articolo.Marchio, Articolo.Uscita, Articolo.Azione, Articolo.UserIns, Articolo.DataIns, Articolo.UserMod, Articolo.DataMod, Articolo.StatoPrezzo, Articolo.LockArticolo, Articolo.Categoria, ISNULL(Articolo.Iva," & CFGManager.IVA & ") AS Iva, Modello, Composizione, Note1, Note2, Um FROM ( Articolo INNER JOIN Giacenza ON Articolo.IDArticolo = Giacenza.IDArticolo ) WHERE Giacenza.IDNegozio = @IDNegozio")
        ' Only the store parameter is needed, because this query has no date filter.
        cmdArticoliPerClient.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
        ' The first UNION branch picks articles whose stock total for the store changed after
        ' @DataRichiesta. The second picks articles whose own DataIns or DataMod is later. UNION
        ' removes duplicate rows, so an article that matches both branches is returned once. Both
        ' branches must keep the same columns in the same order, because UNION matches columns by
        ' position.
        cmdUltimiArticoliPerClient = MyCastDB.NuovoCommand("SELECT Articolo.IDArticolo, Articolo.Articolo, Articolo.Taglia, Articolo.Colore, Articolo.Descrizione, Articolo.Gruppo, Articolo.Famiglia, Articolo.Sesso, Articolo.Linea, Articolo.Tipologia, Articolo.Continuativo, Articolo.Fascia, Articolo.Reparto, Articolo.Tema, Articolo.Occasione, Articolo.Costo, " _
                & sPrezzo & ", Articolo.Stato, Articolo.Tipo, Articolo.Prezzo1, Articolo.Prezzo2, Articolo.Prezzo3, Articolo.Prezzo4, Articolo.Prezzo5, Articolo.DataUltimoPrezzo, Articolo.Anno, Articolo.Stagione, Articolo.NumStagione, Articolo.Collezione, Articolo.Marchio, Articolo.Uscita, Articolo.Azione, Articolo.UserIns, Articolo.DataIns, Articolo.UserMod, Articolo.DataMod, Articolo.StatoPrezzo, Articolo.LockArticolo, Articolo.Categoria, ISNULL(Articolo.Iva," & CFGManager.IVA & ") AS Iva, Modello, Composizione, Note1, Note2, Um " &
                                               " FROM ( Articolo INNER JOIN Giacenza ON Articolo.IDArticolo = Giacenza.IDArticolo ) WHERE (Giacenza.IDNegozio = @IDNegozio) AND (Giacenza.DataAggTotaleGiacenza > @DataRichiesta)  UNION " &
                                              "SELECT Articolo.IDArticolo, Articolo.Articolo, Articolo.Taglia, Articolo.Colore, Articolo.Descrizione, Articolo.Gruppo, Articolo.Famiglia, Articolo.Sesso, Articolo.Linea, Articolo.Tipologia, Articolo.Continuativo, Articolo.Fascia, Articolo.Reparto, Articolo.Tema, Articolo.Occasione, Articolo.Costo,  " _
                & sPrezzo & ", Articolo.Stato, Articolo.Tipo, Articolo.Prezzo1, Articolo.Prezzo2, Articolo.Prezzo3, Articolo.Prezzo4, Articolo.Prezzo5, Articolo.DataUltimoPrezzo, Articolo.Anno, Articolo.Stagione, Articolo.NumStagione, Articolo.Collezione, Articolo.Marchio, Articolo.Uscita, Articolo.Azione, Articolo.UserIns, Articolo.DataIns, Articolo.UserMod, Articolo.DataMod, Articolo.StatoPrezzo, Articolo.LockArticolo, Articolo.Categoria, ISNULL(Articolo.Iva," & CFGManager.IVA & ") AS Iva , Modello, Composizione, Note1, Note2, Um " &
                                                "FROM ( Articolo INNER JOIN Giacenza ON Articolo.IDArticolo = Giacenza.IDArticolo ) WHERE (Giacenza.IDNegozio = @IDNegozio) AND (Articolo.DataMod > @DataRichiesta OR Articolo.DataIns > @DataRichiesta)")
        ' @IDNegozio and @DataRichiesta each appear in both UNION branches. One named parameter
        ' serves every occurrence, so each is declared only once.
        cmdUltimiArticoliPerClient.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
        cmdUltimiArticoliPerClient.Parameters.Add(MyCastDB.NuovoParametro("@DataRichiesta", MyCastDB.tipiDati.Data, 50))
        ' Reads every barcode, with no store filter, for the full download.
        cmdTuttiBarCodePerClient = MyCastDB.NuovoCommand("SELECT Barcode.IDBarcode, Barcode.Barcode, Barcode.IDArticolo, Barcode.UserIns, Barcode.DataIns, Barcode.UserMod, Barcode.DataMod FROM Barcode")
        ' Returns barcodes only for articles that have a Giacenza row for the store. If an article
        ' had more than one such row, its barcode would come back once per row.
        cmdBarCodePerClient = MyCastDB.NuovoCommand("SELECT Barcode.IDBarcode, Barcode.Barcode, Barcode.IDArticolo, Barcode.UserIns, Barcode.DataIns, Barcode.UserMod, Barcode.DataMod FROM ( Barcode INNER JOIN Giacenza ON Barcode.IDArticolo = Giacenza.IDArticolo ) WHERE " & " Giacenza.IDNegozio = @IDNegozio")
        cmdBarCodePerClient.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
        ' The derived table picks the store's articles whose Giacenza total, DataMod or DataIns is
        ' later than @DataRichiesta. The outer join then returns all barcodes of those articles. A
        ' barcode is therefore sent again whenever the stock of its article changes.
        cmdUltimiBarcodePerClient = MyCastDB.NuovoCommand("SELECT  Barcode.IDBarcode, Barcode.Barcode, Barcode.IDArticolo, Barcode.UserIns, Barcode.DataIns, Barcode.UserMod, Barcode.DataMod " &
                                "FROM Barcode INNER JOIN (SELECT Articolo.IDArticolo FROM Articolo INNER JOIN Giacenza ON Articolo.IDArticolo = Giacenza.IDArticolo " &
                                "WHERE (Giacenza.IDNegozio = @IDNegozio) AND ((Giacenza.DataAggTotaleGiacenza > @DataRichiesta OR Giacenza.DataMod > @DataRichiesta OR Giacenza.Datains > @DataRichiesta))) AS derivedtbl_1 ON Barcode.IDArticolo = derivedtbl_1.IDArticolo")
        cmdUltimiBarcodePerClient.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
        cmdUltimiBarcodePerClient.Parameters.Add(MyCastDB.NuovoParametro("@DataRichiesta", MyCastDB.tipiDati.Data, 50))
        ' Reads removed barcodes from BarcodeEliminati that were deleted after @DataRichiesta,
        ' with no store filter. This lets a client drop barcodes it received in an earlier sync.
        cmdBarcodeEliminati = MyCastDB.NuovoCommand("SELECT  [IDBarcode],[Barcode],[IDArticolo],[UserIns],[DataIns],[UserMod],[DataMod],[UserDel],[DataDel] FROM BarcodeEliminati WHERE [DataDel] > @DataRichiesta ")
        cmdBarcodeEliminati.Parameters.Add(MyCastDB.NuovoParametro("@DataRichiesta", MyCastDB.tipiDati.Data, 50))

        ' Reads every Spezzato row, with all price levels and the quantity, for the full download.
        cmdTuttiSpezzatoPerClient = MyCastDB.NuovoCommand("SELECT Spezzato.IDSpezzato, Spezzato.IDArticolo, Spezzato.Descrizione, Spezzato.Costo, Spezzato.Prezzo, Spezzato.Prezzo1, Spezzato.Prezzo2," & _
                "Spezzato.Prezzo3, Spezzato.Prezzo4, Spezzato.Prezzo5, Spezzato.Quantita, Spezzato.Categoria, Spezzato.UserIns, Spezzato.DataIns, Spezzato.UserMod, Spezzato.DataMod FROM Spezzato")

        ' Limits Spezzato rows to articles that have stock records for the store, joined on
        ' IDArticolo.
        cmdSpezzatoPerClient = MyCastDB.NuovoCommand("SELECT Spezzato.IDSpezzato, Spezzato.IDArticolo, Spezzato.Descrizione, Spezzato.Costo, Spezzato.Prezzo, Spezzato.Prezzo1, Spezzato.Prezzo2," & _
                "Spezzato.Prezzo3, Spezzato.Prezzo4, Spezzato.Prezzo5, Spezzato.Quantita, Spezzato.Categoria, Spezzato.UserIns, Spezzato.DataIns, Spezzato.UserMod, Spezzato.DataMod FROM Spezzato " & _
                "INNER JOIN Giacenza ON Spezzato.IDArticolo = Giacenza.IDArticolo WHERE (Giacenza.IDNegozio = @IDNegozio)")
        cmdSpezzatoPerClient.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))

        ' The incremental variant adds a test on Spezzato's own DataMod or DataIns against
        ' @DataRichiesta. A change only in stock does not bring a Spezzato row back, unlike the
        ' article and barcode queries.
        cmdUltimiSpezzatoPerClient = MyCastDB.NuovoCommand("SELECT Spezzato.IDSpezzato, Spezzato.IDArticolo, Spezzato.Descrizione, Spezzato.Costo, Spezzato.Prezzo, Spezzato.Prezzo1, Spezzato.Prezzo2," & _
                "Spezzato.Prezzo3, Spezzato.Prezzo4, Spezzato.Prezzo5, Spezzato.Quantita, Spezzato.Categoria, Spezzato.UserIns, Spezzato.DataIns, Spezzato.UserMod, Spezzato.DataMod FROM Spezzato " & _
                "INNER JOIN Giacenza ON Spezzato.IDArticolo = Giacenza.IDArticolo WHERE (Giacenza.IDNegozio = @IDNegozio) AND ( Spezzato.DataMod > @DataRichiesta OR Spezzato.DataIns > @DataRichiesta)")
        cmdUltimiSpezzatoPerClient.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
        cmdUltimiSpezzatoPerClient.Parameters.Add(MyCastDB.NuovoParametro("@DataRichiesta", MyCastDB.tipiDati.Data, 50))
        ' Returns one row for each receipt header and each distinct detail SyncCS value among
        ' 'RIC' and 'ELI'. A receipt with three 'RIC' lines gives one row; one with two 'RIC'
        ' lines and one 'ELI' line gives two. IDNegozio is in the GROUP BY so that the HAVING
        ' clause can test it.
        cmdScontriniPerClient = MyCastDB.NuovoCommand("SELECT ScontrinoT.IDScontrinoTServer, ScontrinoT.IDScontrinoTClient, ScontrinoD.SyncCS " &
                                "FROM ScontrinoT INNER JOIN ScontrinoD ON ScontrinoT.IDScontrinoTServer = ScontrinoD.IDScontrinoTServer " &
                                "GROUP BY ScontrinoT.IDScontrinoTServer, ScontrinoT.IDScontrinoTClient, ScontrinoD.SyncCS, ScontrinoT.IDNegozio " &
                                "HAVING (ScontrinoD.SyncCS = 'RIC' OR ScontrinoD.SyncCS = 'ELI') AND (ScontrinoT.IDNegozio = @IDNegozio)")
        cmdScontriniPerClient.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))

        ' Same result shape as the full query, but filtered in WHERE before grouping. A receipt is
        ' included only when its header DataIns or DataMod is later than @DataRichiesta, so a
        ' change on a detail line alone does not select it.
        cmdUltimiScontriniPerClient = MyCastDB.NuovoCommand("SELECT ScontrinoT.IDScontrinoTServer, ScontrinoT.IDScontrinoTClient, ScontrinoD.SyncCS " &
                                "FROM ScontrinoT INNER JOIN ScontrinoD ON ScontrinoT.IDScontrinoTServer = ScontrinoD.IDScontrinoTServer " &
                                "WHERE (ScontrinoT.IDNegozio = @IDNegozio) AND ((  ScontrinoD.SyncCS = N'RIC' OR ScontrinoD.SyncCS = N'ELI')) AND ((ScontrinoT.DataIns > @DataRichiesta OR ScontrinoT.DataMod > @DataRichiesta)) GROUP by ScontrinoT.IDScontrinoTServer, ScontrinoT.IDScontrinoTClient, ScontrinoD.SyncCS")
        cmdUltimiScontriniPerClient.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
        cmdUltimiScontriniPerClient.Parameters.Add(MyCastDB.NuovoParametro("@DataRichiesta", MyCastDB.tipiDati.Data, 50))

        ' Same grouping as the receipt query, but over the promotion rows in ScontrinoT_Promo. A
        ' receipt appears once for each distinct 'RIC' or 'ELI' promotion state.
        cmdScontriniPromoPerClient = MyCastDB.NuovoCommand("SELECT ScontrinoT.IDScontrinoTServer, ScontrinoT.IDScontrinoTClient, ScontrinoT_Promo.SyncCS " &
                            "FROM ScontrinoT INNER JOIN ScontrinoT_Promo ON ScontrinoT.IDScontrinoTServer = ScontrinoT_Promo.IDScontrinoTServer " &
                            "GROUP BY ScontrinoT.IDScontrinoTServer, ScontrinoT.IDScontrinoTClient, ScontrinoT_Promo.SyncCS, ScontrinoT.IDNegozio " &
                                    "HAVING (ScontrinoT_Promo.SyncCS = 'RIC' OR ScontrinoT_Promo.SyncCS = 'ELI') AND (ScontrinoT.IDNegozio = @IDNegozio)")
        cmdScontriniPromoPerClient.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))

        ' The incremental promotion variant also filters on the receipt header dates, not on the
        ' promotion rows' dates.
        cmdUltimiScontriniPromoPerClient = MyCastDB.NuovoCommand("SELECT ScontrinoT.IDScontrinoTServer, ScontrinoT.IDScontrinoTClient, ScontrinoT_Promo.SyncCS " &
                                "FROM ScontrinoT INNER JOIN ScontrinoT_Promo ON ScontrinoT.IDScontrinoTServer = ScontrinoT_Promo.IDScontrinoTServer " &
                                "WHERE (ScontrinoT.IDNegozio = @IDNegozio) AND ((  ScontrinoT_Promo.SyncCS = N'RIC' OR ScontrinoT_Promo.SyncCS = N'ELI')) AND ((ScontrinoT.DataIns > @DataRichiesta OR ScontrinoT.DataMod > @DataRichiesta)) GROUP BY ScontrinoT.IDScontrinoTServer," &
                                " ScontrinoT.IDScontrinoTClient, ScontrinoT_Promo.SyncCS")
        cmdUltimiScontriniPromoPerClient.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
        cmdUltimiScontriniPromoPerClient.Parameters.Add(MyCastDB.NuovoParametro("@DataRichiesta", MyCastDB.tipiDati.Data, 50))
        ' Moves every 'NEW' receipt line to 'SPE' across all stores. The per-server receipt query
        ' selects only 'SPE' and 'CAN', so this update must run first, or new lines are not
        ' collected.
        cmdModScontriniDPerServer = MyCastDB.NuovoCommand("UPDATE [ScontrinoD] SET [SyncCS] = 'SPE' WHERE [SyncCS] = 'NEW'")
        ' Updates receipt headers in the same way as the line update above. The per-server query
        ' also matches headers flagged 'SPE', so a header moved here brings back all of its lines.
        cmdModScontriniTPerServer = MyCastDB.NuovoCommand("UPDATE [ScontrinoT] SET [SyncCS] = 'SPE' WHERE [SyncCS] = 'NEW'")
        ' Updates receipt promotion rows from 'NEW' to 'SPE', ahead of cmdScontriniPromoPerServer,
        ' which reads only 'SPE' and 'CAN'.
        cmdModScontriniTPromoPerServer = MyCastDB.NuovoCommand("UPDATE [ScontrinoT_Promo] SET [SyncCS] = 'SPE' WHERE [SyncCS] = 'NEW'")

        ' Returns one row per receipt line, with the header columns repeated on each. Header
        ' columns that share a name with line columns are renamed (ScontoTestata, StatoTestata,
        ' SyncCSTestata and so on) so both survive in one result. IDOperatore takes the line
        ' operator and falls back to the header operator when the line has none.
        cmdScontriniPerServer = MyCastDB.NuovoCommand("SELECT ScontrinoT.IDScontrinoTServer, ScontrinoT.IDScontrinoTClient, ScontrinoT.IDNegozio, ISNULL(ScontrinoD.IDOperatore,ScontrinoT.IDOperatore) AS IDOperatore, ScontrinoT.NumeroScontrinoCassa, ScontrinoT.NumeroCassa, ScontrinoT.Data, ScontrinoT.Sconto AS ScontoTestata, ScontrinoT.Deduzione AS DeduzioneTestata, ScontrinoT.Totale, ScontrinoT.TotaleVersato, ScontrinoT.Resto, ScontrinoT.TipoPagamento, ScontrinoT.VersatoCONT, ScontrinoT.VersatoPOS, ScontrinoT.VersatoCARTA, ScontrinoT.VersatoASSEGNI, ScontrinoT.VersatoALTRO, ScontrinoT.Stato AS StatoTestata, ScontrinoT.CodiceCard, ScontrinoT.IDCliente, " &
            " ScontrinoT.FasciaPrezzo AS FasciaPrezzoTestata, " &
            " ScontrinoT.Anno, ScontrinoT.Stagione, ScontrinoT.SyncCS AS SyncCSTestata, ScontrinoT.Note AS NoteTestata, ScontrinoD.IDScontrinoDServer, ScontrinoD.IDScontrinoDClient, ScontrinoD.IDArticolo, ScontrinoD.Prezzo, ScontrinoD.Quantita, ScontrinoD.Sconto AS ScontoRiga, ScontrinoD.Deduzione AS DeduzioneRiga, ScontrinoD.Importo, ScontrinoD.TipoAzione, ScontrinoD.Note, ScontrinoD.SyncCS, ScontrinoD.Stato AS StatoRiga, ScontrinoD.Categoria, ScontrinoD.Peso, ScontrinoD.FasciaPrezzo, ScontrinoD.PrezzoAn, ScontrinoD.CostoAn, ScontrinoD.PrezzoFascia, ScontrinoD.AnnoAn, ScontrinoD.StagioneAn, ScontrinoD.Iva, ScontrinoT.Chiusura, ScontrinoT.CodLotteria  " & _
            "FROM ScontrinoD INNER JOIN ScontrinoT ON ScontrinoD.IDScontrinoTServer = ScontrinoT.IDScontrinoTServer WHERE     (ScontrinoT.IDNegozio = @IDNegozio) AND ((ScontrinoD.SyncCS = 'SPE' OR ScontrinoD.SyncCS = 'CAN') OR (ScontrinoT.SyncCS = 'SPE' OR ScontrinoT.SyncCS = 'CAN')) ")

        ' Only @IDNegozio is used. The state filter ('SPE' or 'CAN' on either the line or the
        ' header) is fixed in the SQL.
        cmdScontriniPerServer.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))

        ' NULL promotion fields are set to defaults: IDPromo and Sconto to 0, Note to ''. A row is
        ' selected when either the promotion row or its receipt header is flagged 'SPE' or 'CAN'.
        cmdScontriniPromoPerServer = MyCastDB.NuovoCommand("SELECT ScontrinoT.IDScontrinoTServer, ScontrinoT.IDScontrinoTClient, ScontrinoT.IDNegozio, ScontrinoT_Promo.Tipo, ScontrinoT_Promo.Circuito, ScontrinoT_Promo.Codice, ISNULL(ScontrinoT_Promo.IDPromo,0) AS IDPromo,ISNULL(ScontrinoT_Promo.Sconto,0) AS Sconto, ISNULL(ScontrinoT_Promo.Note,'') AS Note, ScontrinoT_Promo.SyncCS FROM ScontrinoT_Promo INNER JOIN ScontrinoT ON ScontrinoT_Promo.IDScontrinoTServer = ScontrinoT.IDScontrinoTServer WHERE (ScontrinoT.IDNegozio = @IDNegozio) AND ((ScontrinoT_Promo.SyncCS = 'SPE' OR ScontrinoT_Promo.SyncCS = 'CAN') OR (ScontrinoT.SyncCS = 'SPE' OR ScontrinoT.SyncCS = 'CAN'))")
        cmdScontriniPromoPerServer.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))

        ' Returns one row for each transfer header and each distinct detail SyncCS value among
        ' 'RIC' and 'ELI'. The store test is in WHERE here, so IDNegozio does not need to be
        ' grouped.
        cmdTrasferimentiPerClient = MyCastDB.NuovoCommand("SELECT TrasferimentoT.IDTrasferimentoTServer, TrasferimentoT.IDTrasferimentoTClient, TrasferimentoD.SyncCS FROM TrasferimentoT INNER JOIN TrasferimentoD ON TrasferimentoT.IDTrasferimentoTServer = TrasferimentoD.IDTrasferimentoTServer WHERE (TrasferimentoT.IDNegozio = @IDNegozio) AND ((TrasferimentoD.SyncCS = N'RIC' OR TrasferimentoD.SyncCS = N'ELI')) GROUP by TrasferimentoT.IDTrasferimentoTServer, TrasferimentoT.IDTrasferimentoTClient, TrasferimentoD.SyncCS")
        cmdTrasferimentiPerClient.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))

        ' Adds a filter on the header DataIns or DataMod against @DataRichiesta. Transfers whose
        ' only change is on a detail line are not returned.
        cmdUltimiTrasferimentiPerClient = MyCastDB.NuovoCommand("SELECT TrasferimentoT.IDTrasferimentoTServer, TrasferimentoT.IDTrasferimentoTClient, TrasferimentoD.SyncCS FROM TrasferimentoT INNER JOIN TrasferimentoD ON TrasferimentoT.IDTrasferimentoTServer = TrasferimentoD.IDTrasferimentoTServer WHERE (TrasferimentoT.IDNegozio = @IDNegozio) AND ((TrasferimentoD.SyncCS = N'RIC' OR TrasferimentoD.SyncCS = N'ELI')) AND ((TrasferimentoT.DataIns > @DataRichiesta OR TrasferimentoT.DataMod > @DataRichiesta)) GROUP by TrasferimentoT.IDTrasferimentoTServer, TrasferimentoT.IDTrasferimentoTClient, TrasferimentoD.SyncCS")
        cmdUltimiTrasferimentiPerClient.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
        cmdUltimiTrasferimentiPerClient.Parameters.Add(MyCastDB.NuovoParametro("@DataRichiesta", MyCastDB.tipiDati.Data, 50))
        ' Moves new transfer lines to 'SPE'. cmdTrasferimentiPerServer filters on line state only,
        ' so this update must come before it for new lines to be sent.
        cmdModTrasferimentiDPerServer = MyCastDB.NuovoCommand("UPDATE [TrasferimentoD] SET [SyncCS] = 'SPE' WHERE [SyncCS] = 'NEW'")
        ' Updates transfer headers from 'NEW' to 'SPE'. The per-server transfer query does not
        ' test the header state.
        cmdModTrasferimentiTPerServer = MyCastDB.NuovoCommand("UPDATE [TrasferimentoT] SET [SyncCS] = 'SPE' WHERE [SyncCS] = 'NEW'")


        ' Returns one row per transfer line, with sender, recipient and destination header data
        ' repeated on each. NULL values in CFDestinatario, TelefonoDestinatario, FaxDestinatario,
        ' IDClienteDestinazione and Vettore become ''. Line fields are renamed (PesoArticolo,
        ' PrezzoArticolo and so on) so they do not collide with header names.
        cmdTrasferimentiPerServer = MyCastDB.NuovoCommand("SELECT TrasferimentoT.IDTrasferimentoTServer, TrasferimentoT.IDTrasferimentoTClient, TrasferimentoT.IDNegozio, TrasferimentoT.NumeroTrasferimentoNegozio, TrasferimentoT.DataTrasferimentoNegozio, " _
                & "TrasferimentoT.DescrizioneMittente, TrasferimentoT.IndirizzoMittente, TrasferimentoT.CittaMittente, TrasferimentoT.CAPMittente, TrasferimentoT.ProvinciaMittente, TrasferimentoT.PaeseMittente, " _
                & "TrasferimentoT.RagSocialeDestinatario, TrasferimentoT.PIvaDestinatario,ISNULL(CFDestinatario,'') AS CFDestinatario, TrasferimentoT.IndirizzoDestinatario, TrasferimentoT.CittaDestinatario, TrasferimentoT.CAPDestinatario, TrasferimentoT.ProvinciaDestinatario, TrasferimentoT.PaeseDestinatario,ISNULL(TelefonoDestinatario,'') AS TelefonoDestinatario,ISNULL(FaxDestinatario,'') AS FaxDestinatario, " _
                & "TrasferimentoT.IDNegozioDestinazione, TrasferimentoT.DescrizioneDestinazione, TrasferimentoT.IndirizzoDestinazione, TrasferimentoT.CittaDestinazione, TrasferimentoT.CAPDestinazione, TrasferimentoT.ProvinciaDestinazione, TrasferimentoT.PaeseDestinazione, " _
                & "TrasferimentoT.Mezzo, TrasferimentoT.Causale, TrasferimentoT.Porto, TrasferimentoT.Aspetto, TrasferimentoT.Colli, TrasferimentoT.Peso, TrasferimentoT.Note, TrasferimentoT.Anno, TrasferimentoT.NumeroBolla, TrasferimentoT.DataBolla, TrasferimentoT.StatoBolla, TrasferimentoT.AnnoStagione, TrasferimentoT.Stagione, TrasferimentoT.SyncCS as SyncCSTestata,ISNULL(IDClienteDestinazione,'') AS IDClienteDestinazione, ISNULL(Vettore,'') AS Vettore, TrasferimentoT.DataMailDestinatario, TrasferimentoD.IDTrasferimentoDServer, TrasferimentoD.IDTrasferimentoDClient, TrasferimentoD.Riga, TrasferimentoD.IDArticolo, TrasferimentoD.Prezzo, TrasferimentoD.Quantita, TrasferimentoD.Sconto, TrasferimentoD.Importo, TrasferimentoD.SyncCS, " _
                & " TrasferimentoD.Categoria, TrasferimentoD.Peso AS PesoArticolo, TrasferimentoD.PrezzoFascia, TrasferimentoD.FasciaPrezzo, TrasferimentoD.Deduzione, TrasferimentoD.PrezzoAn AS PrezzoArticolo, TrasferimentoD.CostoAn AS CostoArticolo, TrasferimentoD.AnnoAn AS AnnoArticolo, TrasferimentoD.StagioneAn AS StagioneArticolo, TrasferimentoD.Note AS NoteRiga, TrasferimentoD.SyncCS AS NoteRiga FROM TrasferimentoT INNER JOIN TrasferimentoD ON TrasferimentoT.IDTrasferimentoTServer = TrasferimentoD.IDTrasferimentoTServer WHERE (TrasferimentoT.IDNegozio = @IDNegozio) AND ((TrasferimentoD.SyncCS = 'SPE' ) OR ( TrasferimentoD.SyncCS = 'CAN')) ")

        ' The store parameter is the only input. Rows are picked by the line SyncCS value 'SPE' or
        ' 'CAN'.
        cmdTrasferimentiPerServer.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))

        ' Reads every stock row of the store, including the separate load and unload counters and
        ' the GiacenzaTotale column.
        cmdGiacenzePerClient = MyCastDB.NuovoCommand("SELECT IDArticolo, IDNegozio, Ordinato, PackingList, CaricoBolleServer, ScaricoBolleServer, CaricoScontriniServer, ScaricoScontriniServer, CaricoRettifica, ScaricoRettifica, GiacenzaTotale, DataAggTotaleGiacenza, UserIns, DataIns FROM Giacenza WHERE ( IDNegozio = @IDNegozio )")
        cmdGiacenzePerClient.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
        ' Returns stock rows whose total update time, DataMod or DataIns is later than
        ' @DataRichiesta. A row touched in any of these ways is resent in full.
        cmdUltimeGiacenzePerClient = MyCastDB.NuovoCommand("SELECT IDArticolo, IDNegozio, Ordinato, PackingList, CaricoBolleServer, ScaricoBolleServer, CaricoScontriniServer, ScaricoScontriniServer, CaricoRettifica, ScaricoRettifica, GiacenzaTotale, DataAggTotaleGiacenza, UserIns, DataIns FROM Giacenza WHERE ( IDNegozio = @IDNegozio ) AND (DataAggTotaleGiacenza > @DataRichiesta OR DataMod > @DataRichiesta OR Datains > @DataRichiesta)")
        cmdUltimeGiacenzePerClient.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
        cmdUltimeGiacenzePerClient.Parameters.Add(MyCastDB.NuovoParametro("@DataRichiesta", MyCastDB.tipiDati.Data, 50))

        ' Returns the IDs and states of the store's Tirella rows flagged 'RIC' or 'ELI', without
        ' the amount columns.
        cmdTirellaPerClient = MyCastDB.NuovoCommand("SELECT IDTirella, IDNegozio, SyncCS FROM Tirella WHERE ( ( IDNegozio = @IDNegozio) AND ( SyncCS = 'RIC' OR SyncCS = 'ELI' ) )")
        cmdTirellaPerClient.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
        ' Same as the full Tirella query, limited to rows inserted or modified after
        ' @DataRichiesta.
        cmdUltimeTirellaPerClient = MyCastDB.NuovoCommand("SELECT IDTirella, IDNegozio, SyncCS FROM Tirella WHERE ( ( IDNegozio = @IDNegozio) AND ( SyncCS = 'RIC' OR SyncCS = 'ELI' ) AND ( DataMod > @DataRichiesta OR DataIns > @DataRichiesta ))")
        cmdUltimeTirellaPerClient.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
        cmdUltimeTirellaPerClient.Parameters.Add(MyCastDB.NuovoParametro("@DataRichiesta", MyCastDB.tipiDati.Data, 50))

        ' Moves 'NEW' Tirella rows to 'SPE' for every store. It must run before
        ' cmdTirellaPerServer, which reads only 'SPE' and 'CAN'.
        cmdModTirellaPerServer = MyCastDB.NuovoCommand("UPDATE [Tirella] SET [SyncCS] = 'SPE' WHERE [SyncCS] = 'NEW'")

        ' Returns full Tirella rows, with the totals and confirmed amounts for each payment type,
        ' for the store's rows flagged 'SPE' or 'CAN'.
        cmdTirellaPerServer = MyCastDB.NuovoCommand("SELECT IDTirella, IDNegozio, Data, TotaleCONT, TotalePOS, TotaleCARTA, TotaleASSEGNI, TotaleALTRO, ConfermatoCONT, ConfermatoPOS, ConfermatoCARTA, ConfermatoASSEGNI, ConfermatoALTRO, Utente, Note, SyncCS FROM Tirella WHERE ( IDNegozio = @IDNegozio) AND ( SyncCS = 'SPE' OR SyncCS = 'CAN' )")
        cmdTirellaPerServer.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))

        ' Moves inventory movements from 'NEW' to 'SPE'. cmdMovInvPerServer reads only 'NEW' rows,
        ' so the rows it returns are the ones that exist before this update.
        cmdModMovInvPerServer = MyCastDB.NuovoCommand("UPDATE [MovimentiInventario] SET [SyncCS] = 'SPE' WHERE [SyncCS] = 'NEW'")
        ' Takes no parameters and no store filter: every 'NEW' inventory movement is returned,
        ' carrying its own IDNegozio column.
        cmdMovInvPerServer = MyCastDB.NuovoCommand("SELECT [IDMovInv],[IDNegozio],[IDInventario],[DescInv],[IDArticolo],[BarCode],[Codice],[TG],[CL],[Descrizione],[Prezzo],[Quantita],[GiacenzaInData], [Anno], [Stagione] FROM [MovimentiInventario] WHERE SyncCS = 'NEW' ")

        ' Moves invoice lines from 'NEW' to 'SPE'. The per-server invoice query accepts both
        ' states, so the order of these calls does not change which lines it finds.
        cmdModFattureDPerServer = MyCastDB.NuovoCommand("UPDATE [FatturaD] SET [SyncCS] = 'SPE' WHERE [SyncCS] = 'NEW'")
        ' Updates invoice headers from 'NEW' to 'SPE'. Header state is not tested by the
        ' per-server invoice query.
        cmdModFattureTPerServer = MyCastDB.NuovoCommand("UPDATE [FatturaT] SET [SyncCS] = 'SPE' WHERE [SyncCS] = 'NEW'")

        ' Returns one row per invoice line, with the header repeated on each. The header's IVA is
        ' renamed IVAT, and the line's DocOrigineTipo and Note are renamed with a Riga_ prefix, so
        ' both levels fit in one row.
        cmdFatturePerServer = MyCastDB.NuovoCommand("SELECT T.IDFatturaTServer, T.IDFatturaTClient, T.IDCliente, T.IDNegozio, T.Anno, T.Numero, T.Data, T.IDClienteFatt, T.RagioneSociale, T.Indirizzo, T.Citta, T.CAP, T.Provincia, T.Paese, T.Telefono, T.Fax, T.PIVA, T.CF, T.TipoFattura, T.NonModificabile, T.Annullata, T.DataNonModificabile, T.TotImporto, T.TotImponibile, T.TotImposta, T.TotQta, T.TipoPagamento, T.IVA AS IVAT,T.DocOrigineTipo, T.DocOrigineIDDocClient, T.Note, D.IDFatturaDServer, D.IDFatturaDClient, D.IDArticolo, D.Descrizione, D.Sequenza, D.PrezzoAnagrafica, D.Prezzo, D.Sconto, D.Deduzione, D.IVA, D.Qta, D.Importo, D.Imponibile, D.ValoreIva, D.IDNegozioOrigine, D.DocOrigineIDTClient, D.DocOrigineIDDClient, D.DocOrigineTipo AS Riga_DocOrigineTipo, D.Note AS Riga_Note, D.SyncCS " &
                                               "FROM FatturaT AS T INNER JOIN FatturaD AS D ON T.IDFatturaTServer = D.IDFatturaTServer " &
                                                " WHERE (T.IDNegozio = @IDNegozio) AND (D.SyncCS = 'SPE' OR D.SyncCS = 'NEW') AND T.Annullata=@Annullata")
        ' @IDNegozio limits the invoices to one store.
        cmdFatturePerServer.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
        ' @Annullata is an integer compared with T.Annullata. Callers choose whether cancelled or
        ' active invoices are returned, and a separate execution is needed for each value.
        cmdFatturePerServer.Parameters.Add(MyCastDB.NuovoParametro("@Annullata", MyCastDB.tipiDati.Intero, 50))

        ' Returns one row for each invoice header and each distinct detail SyncCS value among
        ' 'RIC' and 'ELI'. Every selected header column has to be repeated in the GROUP BY. The
        ' list uses T.IVA, not its alias IvaT, because SQL Server does not accept SELECT aliases
        ' in GROUP BY.
        cmdFatturePerClient = MyCastDB.NuovoCommand("SELECT T.[IDFatturaTServer],T.[IDFatturaTClient],T.[IDCliente],T.[IDNegozio],T.[Anno], T.[Numero],T.[Data],T.[IDClienteFatt],T.[RagioneSociale],T.[Indirizzo],T.[Citta], T.[CAP],T.[Provincia],T.[Paese],T.[Telefono],T.[Fax],T.[PIVA],T.[CF],T.[TipoFattura], T.[NonModificabile],T.[Annullata],T.[DataNonModificabile],T.[TotImporto], T.[TotImponibile],T.[TotImposta],T.[TotQta],T.[TipoPagamento],T.IVA AS IvaT,T.[DocOrigineTipo], T.[DocOrigineIDDocClient],T.[Note],D.[SyncCS] " &
                                                   "FROM FatturaT as T INNER JOIN FatturaD as D ON T.IDFatturaTServer = D.IDFatturaTServer " &
                                                   " WHERE (D.SyncCS = 'RIC' OR D.SyncCS = 'ELI') " &
                                                   " AND (T.IDNegozio = @IDNegozio)   GROUP BY T.[IDFatturaTServer],T.[IDFatturaTClient],T.[IDCliente],T.[IDNegozio],T.[Anno], T.[Numero],T.[Data],T.[IDClienteFatt],T.[RagioneSociale],T.[Indirizzo],T.[Citta], T.[CAP],T.[Provincia],T.[Paese],T.[Telefono],T.[Fax],T.[PIVA],T.[CF],T.[TipoFattura], T.[NonModificabile],T.[Annullata],T.[DataNonModificabile],T.[TotImporto], T.[TotImponibile],T.[TotImposta],T.[TotQta],T.IVA,T.[TipoPagamento],T.[DocOrigineTipo], T.[DocOrigineIDDocClient],T.[Note],D.[SyncCS]")
        ' Only the store parameter is declared, because this query has no date filter.
        cmdFatturePerClient.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))

        ' Same as cmdFatturePerClient, with an added test on the header DataIns or DataMod against
        ' @DataRichiesta. A change on a line alone does not select the invoice.
        cmdUltimeFatturePerClient = MyCastDB.NuovoCommand("SELECT T.[IDFatturaTServer],T.[IDFatturaTClient],T.[IDCliente],T.[IDNegozio],T.[Anno], T.[Numero],T.[Data],T.[IDClienteFatt],T.[RagioneSociale],T.[Indirizzo],T.[Citta], T.[CAP],T.[Provincia],T.[Paese],T.[Telefono],T.[Fax],T.[PIVA],T.[CF],T.[TipoFattura], T.[NonModificabile],T.[Annullata],T.[DataNonModificabile],T.[TotImporto], T.[TotImponibile],T.[TotImposta],T.[TotQta],T.[TipoPagamento],T.IVA AS IvaT,T.[DocOrigineTipo], T.[DocOrigineIDDocClient],T.[Note],D.[SyncCS] " &
                                                         "FROM FatturaT as T INNER JOIN FatturaD  as D ON T.IDFatturaTServer = D.IDFatturaTServer " &
                                                         " WHERE (D.SyncCS = 'RIC' OR D.SyncCS = 'ELI') " &
                                                         " AND (T.IDNegozio = @IDNegozio) " &
                                                         " AND ((T.DataIns > @DataRichiesta OR T.DataMod > @DataRichiesta)) " &
                                                         " GROUP BY T.[IDFatturaTServer],T.[IDFatturaTClient],T.[IDCliente],T.[IDNegozio],T.[Anno], T.[Numero],T.[Data],T.[IDClienteFatt],T.[RagioneSociale],T.[Indirizzo],T.[Citta], T.[CAP],T.[Provincia],T.[Paese],T.[Telefono],T.[Fax],T.[PIVA],T.[CF],T.[TipoFattura], T.[NonModificabile],T.[Annullata],T.[DataNonModificabile],T.[TotImporto], T.[TotImponibile],T.[TotImposta],T.[TotQta],T.IVA,T.[TipoPagamento],T.[DocOrigineTipo], T.[DocOrigineIDDocClient],T.[Note],D.[SyncCS]")

        ' Both parameters are used once each, in the WHERE clause before the grouping.
        cmdUltimeFatturePerClient.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
        cmdUltimeFatturePerClient.Parameters.Add(MyCastDB.NuovoParametro("@DataRichiesta", MyCastDB.tipiDati.Data, 50))

        ' Reads every fidelity card, with no store filter.
        cmdFidelityPerClient = MyCastDB.NuovoCommand("SELECT [CodiceCard], [CodiceCircuito],[Stato],[IDCliente],[RagioneSociale] " & _
             ",[Indirizzo],[Citta],[Provincia],[CAP],[Paese],[Telefono],[Cellulare],[EMail],[DataNascita],[Sesso],[Note],[FineValidita],[SyncCS] FROM [Fidelity]")

        ' The first branch returns cards changed after @DataRichiesta; when DataMod is NULL,
        ' DataIns is compared instead. The second branch adds cards whose PromozioneFidelity links
        ' changed, even if the card itself did not. UNION returns each card row once, and both
        ' branches list the same 18 columns in the same order.
        cmdUltimeFidelityPerClient = MyCastDB.NuovoCommand("SELECT [CodiceCard], [CodiceCircuito],[Stato],[IDCliente],[RagioneSociale] " & _
             ",[Indirizzo],[Citta],[Provincia],[CAP],[Paese],[Telefono],[Cellulare],[EMail],[DataNascita],[Sesso],[Note],[FineValidita],[SyncCS] FROM [Fidelity] WHERE ISNULL([DataMod],[DataIns]) > @DataRichiesta " & _
                                            "UNION " & _
                                            "SELECT Fidelity.CodiceCard, Fidelity.CodiceCircuito, Fidelity.Stato, IDCliente, RagioneSociale, Indirizzo, " & _
                                            "Citta, Provincia, CAP, Paese, Telefono, Cellulare, EMail, DataNascita, Sesso, Note, FineValidita, Fidelity.SyncCS " & _
                                            "FROM PromozioneFidelity INNER JOIN  Fidelity ON PromozioneFidelity.CodiceCard = Fidelity.CodiceCard AND PromozioneFidelity.CodiceCircuito = Fidelity.CodiceCircuito " & _
                                            "WHERE ISNULL(PromozioneFidelity.DataMod, PromozioneFidelity.DataIns) > @DataRichiesta")
        ' @DataRichiesta appears in both UNION branches and is declared once.
        cmdUltimeFidelityPerClient.Parameters.Add(MyCastDB.NuovoParametro("@DataRichiesta", MyCastDB.tipiDati.Data, 50))
        ' Moves 'NEW' cards to 'SPE'. cmdFidelityPerServer accepts both states, so cards are
        ' collected whether or not this update has run first.
        cmdModFidelityPerServer = MyCastDB.NuovoCommand("UPDATE [Fidelity] SET [SyncCS] = 'SPE' WHERE [SyncCS] = 'NEW'")
        ' Returns all cards flagged 'NEW' or 'SPE', with no store filter.
        cmdFidelityPerServer = MyCastDB.NuovoCommand("SELECT [CodiceCard], [CodiceCircuito],[Stato],[IDCliente],[RagioneSociale] " & _
            ",[Indirizzo],[Citta],[Provincia],[CAP],[Paese],[Telefono],[Cellulare],[EMail],[DataNascita],[Sesso],[Note],[FineValidita],[SyncCS] FROM [Fidelity] " & _
                                                 "WHERE ([SyncCS]='NEW' OR [SyncCS]='SPE')")

        ' Reads every promotion. All numeric rule fields are set to 0 when NULL, so a reader never
        ' gets DBNull for points, discounts or purchase thresholds.
        cmdPromozioniPerClient = MyCastDB.NuovoCommand("SELECT [IDPromo],[Descrizione],[InizioValidita],[FineValidita],ISNULL([PuntiRichiesti],0) AS PuntiRichiesti, " & _
                                                 "ISNULL([PuntiPerEuro],0) AS PuntiPerEuro,ISNULL([PuntiCompleanno],0) AS PuntiCompleanno, ISNULL([EuroPerPunto],0) AS EuroPerPunto, " & _
                                                 "ISNULL([ValoreScontoMax],0) AS ValoreScontoMax ,ISNULL([PuntiCumulabili],0) AS PuntiCumulabili, ISNULL([PercentualeSconto],0) AS PercentualeSconto, ISNULL([ValoreSconto],0) AS ValoreSconto," & _
                                                 "ISNULL([ScontaSuSingoloAcquisto],0) AS ScontaSuSingoloAcquisto, ISNULL([AcquistoMinimo],0) AS AcquistoMinimo, ISNULL([AcquistoMultiploDi],0) AS AcquistoMultiploDi FROM [Promozione]")

        ' The first branch returns promotions changed after @DataRichiesta, with DataIns used when
        ' DataMod is NULL. The second adds promotions whose card links in PromozioneFidelity
        ' changed. UNION merges the two, so a promotion that matches both appears once.
        cmdUltimePromozioniPerClient = MyCastDB.NuovoCommand("SELECT [IDPromo],[Descrizione],[InizioValidita],[FineValidita],ISNULL([PuntiRichiesti],0) AS PuntiRichiesti, " & _
                                                             "ISNULL([PuntiPerEuro],0) AS PuntiPerEuro,ISNULL([PuntiCompleanno],0) AS PuntiCompleanno, ISNULL([EuroPerPunto],0) AS EuroPerPunto, " & _
                                                             "ISNULL([ValoreScontoMax],0) AS ValoreScontoMax ,ISNULL([PuntiCumulabili],0) AS PuntiCumulabili, ISNULL([PercentualeSconto],0) AS PercentualeSconto, ISNULL([ValoreSconto],0) AS ValoreSconto," & _
                                                             "ISNULL([ScontaSuSingoloAcquisto],0) AS ScontaSuSingoloAcquisto, ISNULL([AcquistoMinimo],0) AS AcquistoMinimo, ISNULL([AcquistoMultiploDi],0) AS AcquistoMultiploDi FROM [Promozione] " & _
                                                            " WHERE ISNULL([DataMod],[DataIns]) > @DataRichiesta " & _
                                                            " UNION " & _
                                                            "SELECT Promozione.IDPromo, Promozione.Descrizione, Promozione.InizioValidita, Promozione.FineValidita, ISNULL(Promozione.PuntiRichiesti,0) AS PuntiRichiesti, ISNULL(Promozione.PuntiPerEuro,0) AS PuntiPerEuro, ISNULL(Promozione.PuntiCompleanno,0) AS PuntiCompleanno, " & _
                                                             "        ISNULL(Promozione.EuroPerPunto,0) AS EuroPerPunto, ISNULL(Promozione.ValoreScontoMax,0) AS ValoreScontoMax, ISNULL(Promozione.PuntiCumulabili,0) AS PuntiCumulabili, ISNULL(Promozione.PercentualeSconto,0) AS PercentualeSconto, ISNULL(Promozione.ValoreSconto,0) AS ValoreSconto, " & _
                                                             "       ISNULL(Promozione.ScontaSuSingoloAcquisto,0) AS ScontaSuSingoloAcquisto,  ISNULL(Promozione.AcquistoMinimo,0) AS AcquistoMinimo, ISNULL(Promozione.AcquistoMultiploDi,0) AS AcquistoMultiploDi " & _
                                                            "FROM PromozioneFidelity INNER JOIN Promozione ON PromozioneFidelity.IDPromo = Promozione.IDPromo WHERE ISNULL(PromozioneFidelity.DataMod, PromozioneFidelity.DataIns) > @DataRichiesta ")
        ' One @DataRichiesta parameter covers both UNION branches.
        cmdUltimePromozioniPerClient.Parameters.Add(MyCastDB.NuovoParametro("@DataRichiesta", MyCastDB.tipiDati.Data, 50))


        ' DataUltimoMovimento is a scalar subquery: the latest MovimentiFidelity.Data for the
        ' store among rows flagged 'RIC'. It is the same on every row, and it is NULL when no such
        ' movement exists. The card and promotion links themselves are not filtered by store.
        cmdPromoFidelityPerClient = MyCastDB.NuovoCommand("SELECT [IDPromo], [CodiceCard], [CodiceCircuito], " & _
                                                          "ISNULL([Punti],0) AS Punti, ISNULL([Valore],0) AS Valore, ISNULL([Stato],0) AS Stato,(SELECT MAX([Data]) FROM MovimentiFidelity where IDNegozio=@IDNegozio AND SyncCS='RIC') AS [DataUltimoMovimento] " & _
                                                          "FROM  [PromozioneFidelity] ")
        ' @IDNegozio is used only inside the subquery.
        cmdPromoFidelityPerClient.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
        ' Same as the full query, limited to links changed after @DataRichiesta, with DataIns used
        ' when DataMod is NULL. The subquery still looks at every 'RIC' movement of the store,
        ' whatever its date.
        cmdUltimePromoFidelityPerClient = MyCastDB.NuovoCommand("SELECT [IDPromo], [CodiceCard], [CodiceCircuito], " & _
                                                               "ISNULL([Punti],0) AS Punti, ISNULL([Valore],0) AS Valore, ISNULL([Stato],0) AS Stato,(SELECT MAX([Data]) FROM MovimentiFidelity where IDNegozio=@IDNegozio AND SyncCS='RIC') AS [DataUltimoMovimento] " & _
                                                               "FROM  [PromozioneFidelity] WHERE ISNULL([DataMod],[DataIns]) > @DataRichiesta ")
        ' The store parameter feeds the subquery; the date parameter filters the links.
        cmdUltimePromoFidelityPerClient.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
        cmdUltimePromoFidelityPerClient.Parameters.Add(MyCastDB.NuovoParametro("@DataRichiesta", MyCastDB.tipiDati.Data, 50))
        ' Moves 'NEW' card-promotion links to 'SPE'. The per-server query reads both states.
        cmdModPromoFidelityPerServer = MyCastDB.NuovoCommand("UPDATE [PromozioneFidelity] SET [SyncCS] = 'SPE' WHERE [SyncCS] = 'NEW'")
        ' Unlike the client queries, this reads the DataUltimoMovimento column stored in
        ' PromozioneFidelity instead of working it out from movements.
        cmdPromoFidelityPerServer = MyCastDB.NuovoCommand("SELECT [IDPromo], [CodiceCard], [CodiceCircuito], " & _
                                                          "ISNULL([Punti],0) AS Punti, ISNULL([Valore],0) AS Valore, ISNULL([Stato],0) AS Stato, [DataUltimoMovimento] " & _
                                                          "FROM [PromozioneFidelity] " & _
                                                "WHERE [SyncCS] = 'SPE' OR [SyncCS] = 'NEW'")

        ' Moves 'NEW' fidelity movements to 'SPE'. cmdMovimentiFidelityPerServer reads both
        ' states.
        cmdModMovimentiFidelityPerServer = MyCastDB.NuovoCommand("UPDATE [MovimentiFidelity] SET [SyncCS] = 'SPE' WHERE [SyncCS] = 'NEW'")

        ' When IDNegozio is NULL, the movement is labelled with the literal 'SERVER'. Points and
        ' value default to 0. There is no store filter: every 'NEW' or 'SPE' movement is returned.
        cmdMovimentiFidelityPerServer = MyCastDB.NuovoCommand("SELECT [IDServer],[IDClient],[CodiceCard],[CodiceCircuito],[IDPromo],ISNULL([IDNegozio],'SERVER') AS IDNegozio,[IDScontrinoTClient],[IDBuono],[TipoMov],[Data],ISNULL([Punti],0) AS Punti,ISNULL([Valore],0) AS Valore,[Note] " & _
                                                              " FROM [MovimentiFidelity] WHERE [SyncCS] = 'NEW' OR [SyncCS] = 'SPE' ")

        ' Reads every discount voucher, with Annullato set to 0 when NULL, and no store filter.
        cmdBuoniPerClient = MyCastDB.NuovoCommand("SELECT [CodiceBuono],[CodiceCircuito],[ScontoPercentuale],[ScontoAValore],[EmessoIl],[EmessoDa],[UtilizzatoIl],[UtilizzatoA],ISNULL([Annullato],0) AS Annullato,[Note] " & _
                                                          " FROM [dbo].[BuonoSconto]")

        ' Returns vouchers whose DataMod, or DataIns when DataMod is NULL, is later than
        ' @DataRichiesta.
        cmdUltimiBuoniPerClient = MyCastDB.NuovoCommand("SELECT [CodiceBuono],[CodiceCircuito],[ScontoPercentuale],[ScontoAValore],[EmessoIl],[EmessoDa],[UtilizzatoIl],[UtilizzatoA],ISNULL([Annullato],0) AS Annullato,[Note] " & _
                                                          " FROM [dbo].[BuonoSconto] WHERE ISNULL([DataMod],[DataIns]) > @DataRichiesta")
        cmdUltimiBuoniPerClient.Parameters.Add(MyCastDB.NuovoParametro("@DataRichiesta", MyCastDB.tipiDati.Data, 50))
        ' Moves 'NEW' vouchers to 'SPE'. cmdBuoniPerServer reads both states.
        cmdModBuoniPerServer = MyCastDB.NuovoCommand("UPDATE [BuonoSconto] SET [SyncCS] = 'SPE' WHERE [SyncCS] = 'NEW'")
        ' Returns every voucher flagged 'NEW' or 'SPE', with the same columns as the client query.
        cmdBuoniPerServer = MyCastDB.NuovoCommand("SELECT [CodiceBuono],[CodiceCircuito],[ScontoPercentuale],[ScontoAValore],[EmessoIl],[EmessoDa],[UtilizzatoIl],[UtilizzatoA],ISNULL([Annullato],0) AS Annullato,[Note] " & _
                                                    " FROM [dbo].[BuonoSconto] WHERE [SyncCS] = 'NEW' OR [SyncCS] = 'SPE' ")

        ' Access to promotion headers is controlled per store through Accesso. A header is
        ' returned only if Accesso has a row for the store with Tabella 'PromoArticoli', Chiave
        ' equal to the header ID, and Accesso = 1. NULL validity bounds are replaced with fixed
        ' early and late dates, so readers always get a date range.
        cmdPromoArticoliTPerClient = MyCastDB.NuovoCommand("SELECT [ID], ISNULL([Codice],'') AS Codice, ISNULL([Descrizione],'') AS Descrizione, ISNULL([InizioValidita],'1900-01-01') AS InizioValidita " & _
        ",ISNULL([FineValidita],'2029-01-01') AS FineValidita ,ISNULL([QtaVendita],0) AS QtaVendita, ISNULL([QtaPromo],0) AS QtaPromo, ISNULL([PrzVendita],0) AS PrzVendita, ISNULL([PrzPromo],0) AS PrzPromo,ISNULL([Note],'') AS Note, ISNULL([Stato],0) AS Stato " & _
        " FROM [ArticoliPromoT] INNER JOIN Accesso ON [ArticoliPromoT].ID=Accesso.Chiave AND Accesso.Tabella = 'PromoArticoli' AND Accesso=1 " & _
        " WHERE Accesso.IDNegozio = @IDNegozio")

        ' @IDNegozio selects which store's Accesso rows grant access.
        cmdPromoArticoliTPerClient.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))

        ' Same access rule as the full header query, limited to headers changed after
        ' @DataRichiesta, with DataIns used when DataMod is NULL.
        cmdUltimePromoArticoliTPerClient = MyCastDB.NuovoCommand("SELECT [ID], ISNULL([Codice],'') AS Codice, ISNULL([Descrizione],'') AS Descrizione, ISNULL([InizioValidita],'1900-01-01') AS InizioValidita " & _
        ",ISNULL([FineValidita],'2029-01-01') AS FineValidita ,ISNULL([QtaVendita],0) AS QtaVendita, ISNULL([QtaPromo],0) AS QtaPromo, ISNULL([PrzVendita],0) AS PrzVendita, ISNULL([PrzPromo],0) AS PrzPromo,ISNULL([Note],'') AS Note, ISNULL([Stato],0) AS Stato " & _
        " FROM [ArticoliPromoT] INNER JOIN Accesso ON [ArticoliPromoT].ID=Accesso.Chiave AND Accesso.Tabella = 'PromoArticoli' AND Accesso=1 " & _
        " WHERE Accesso.IDNegozio = @IDNegozio AND  ISNULL([DataMod],[DataIns]) > @DataRichiesta")
        cmdUltimePromoArticoliTPerClient.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
        cmdUltimePromoArticoliTPerClient.Parameters.Add(MyCastDB.NuovoParametro("@DataRichiesta", MyCastDB.tipiDati.Data, 50))

        ' Detail rows are joined to Accesso through their header ID (IDT), not their own ID. The
        ' lines of a promotion are therefore visible to a store exactly when its header is.
        cmdPromoArticoliDPerClient = MyCastDB.NuovoCommand("SELECT [ID], [IDT], [Articolo], [Taglia], [Colore], [Anno], [Stagione], ISNULL([Stato],0) AS Stato " & _
         " FROM [ArticoliPromoD] INNER JOIN Accesso ON [ArticoliPromoD].IDT=Accesso.Chiave AND Accesso.Tabella = 'PromoArticoli' AND Accesso=1 " & _
         " WHERE Accesso.IDNegozio = @IDNegozio")


        ' Only the store parameter is needed, because the full detail query has no date filter.
        cmdPromoArticoliDPerClient.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))

        ' The incremental detail query uses the same access rule and keeps a detail row only when
        ' that row's own dates are later than @DataRichiesta.
        cmdUltimePromoArticoliDPerClient = MyCastDB.NuovoCommand("SELECT [ID], [IDT], [Articolo], [Taglia], [Colore], [Anno], [Stagione], ISNULL([Stato],0) AS Stato " & _
        " FROM [ArticoliPromoD] INNER JOIN Accesso ON [ArticoliPromoD].IDT =Accesso.Chiave AND Accesso.Tabella = 'PromoArticoli' AND Accesso=1 " & _
        " WHERE Accesso.IDNegozio = @IDNegozio AND  ISNULL([DataMod],[DataIns]) > @DataRichiesta")
        ' The store parameter selects the Accesso rows; the date parameter on the next line
        ' filters changed rows.
        cmdUltimePromoArticoliDPerClient.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
        cmdUltimePromoArticoliDPerClient.Parameters.Add(MyCastDB.NuovoParametro("@DataRichiesta", MyCastDB.tipiDati.Data, 50))

        ' Reads every kit component row, with no store filter and no date filter. Every sync
        ' therefore sends the whole table.
        cmdKitArticolo = MyCastDB.NuovoCommand("SELECT [Kit], [Barcode], [IDArticolo], [Qta], [Sconto], [Deduzione], [Prezzo] FROM KitArticolo")

        ' A touch category is returned only if Accesso has a row for it, with Tabella
        ' 'TouchCategoria' and Chiave = IDCategoria, for the store, and with the Accesso flag
        ' equal to 1.
        cmdTouchCategoria = MyCastDB.NuovoCommand("SELECT [IDCategoria] ,[Descrizione] ,[Sequenza] ,[IDStile] ,[Note] ,[DataIns] ,[UserIns] ,[DataMod] ,[UserMod] " & _
                "FROM [TouchCategoria] INNER JOIN Accesso ON Tabella='TouchCategoria' AND Chiave=IDCategoria AND IDNegozio=@IDNegozio WHERE Accesso.Accesso=1")
        ' @IDNegozio is tested inside the join condition, not in the WHERE.
        cmdTouchCategoria.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))

        ' Buttons use the same per-store access rule as categories, keyed on IDPulsante. A button
        ' can be granted separately from its category.
        cmdTouchPulsante = MyCastDB.NuovoCommand("SELECT [IDPulsante],[IDCategoria],[Sequenza],[IDArticolo],[Descrizione],[Altezza],[Larghezza],[IDStile],[Note],[Coefficente],[Prezzo],[DataIns],[UserIns],[DataMod],[UserMod] " & _
               "FROM [TouchPulsante] INNER JOIN Accesso ON Tabella='TouchPulsante' AND Chiave=IDPulsante AND IDNegozio=@IDNegozio  WHERE Accesso.Accesso=1")
        ' Declares the store parameter, which the join condition of the button query uses.
        cmdTouchPulsante.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))

        ' Styles are joined to Accesso on Tabella 'TouchStile' and the store. The Accesso flag is
        ' not tested, so any Accesso row for the style and store makes it visible.
        cmdTouchStile = MyCastDB.NuovoCommand("SELECT [IDStile] ,[Descrizione],[Bold],[Italico],[Colore],[Sfondo],[Visibile],[Immagine],[Note],[DataIns],[UserIns],[DataMod],[UserMod] " & _
               "FROM [TouchStile] INNER JOIN Accesso ON Tabella='TouchStile' AND Chiave=IDStile AND IDNegozio=@IDNegozio")
        ' Declares the store parameter used in the style join.
        cmdTouchStile.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))


        ' Returns the price-list headers of every store, with IDNegozio in the result. A NULL
        ' DaData becomes a fixed early date and a NULL AData a fixed late date, so an open-ended
        ' list still has bounds. A NULL Attivo counts as active (1).
        cmdListiniPrezziTPerClient = MyCastDB.NuovoCommand("SELECT IDListT,IDNegozio,ISNULL(Nome,'') AS Nome, ISNULL(DaData, CONVERT(datetime, '1900-01-01',102)) AS DaData,ISNULL(AData, CONVERT(datetime, '2999-12-31 23:59:59',102)) AS AData,ISNULL(Attivo,1) AS Attivo, " & _
            "ISNULL(Promozione,0) AS Promozione,ISNULL(Priorita,0) AS Priorita,ISNULL(Note,'') AS Note FROM ListinoT")

        ' Returns the price-list headers whose DataMod, or DataIns when DataMod is NULL, is later
        ' than @DataRichiesta. The defaults are the same as in the full query.
        cmdUltimiListiniPrezziTPerClient = MyCastDB.NuovoCommand("SELECT IDListT,IDNegozio,ISNULL(Nome,'') AS Nome, ISNULL(DaData, CONVERT(datetime, '1900-01-01',102)) AS DaData,ISNULL(AData, CONVERT(datetime, '2999-12-31 23:59:59',102)) AS AData,ISNULL(Attivo,1) AS Attivo, " & _
                "ISNULL(Promozione,0) AS Promozione,ISNULL(Priorita,0) AS Priorita,ISNULL(Note,'') AS Note FROM ListinoT WHERE ISNULL([DataMod],[DataIns]) > @DataRichiesta")
        ' Only the date parameter is declared, because the price-list queries have no store
        ' filter.
        cmdUltimiListiniPrezziTPerClient.Parameters.Add(MyCastDB.NuovoParametro("@DataRichiesta", MyCastDB.tipiDati.Data, 50))

        ' Reads every price-list line. A NULL quantity range becomes 0 to 999999, so a line with
        ' DaQta and AQta both NULL covers any quantity from 0 up to 999999. Sconto and Deduzione
        ' default to 0, and Attivo to 1.
        cmdListiniPrezziDPerClient = MyCastDB.NuovoCommand("SELECT IDListD,IDListT,IDArticolo,Prezzo,ISNULL(Sconto,0) AS Sconto,ISNULL(Deduzione,0) AS Deduzione,ISNULL(DaQta,0) AS DaQta,ISNULL(AQta,999999) AS AQta,ISNULL(Attivo,1) AS Attivo,ISNULL(Note,'') AS Note FROM ListinoD")
        ' The incremental line query returns lines changed after @DataRichiesta, with DataIns used
        ' when DataMod is NULL. It uses the same defaults as the full query.
        cmdUltimiListiniPrezziDPerClient = MyCastDB.NuovoCommand("SELECT IDListD,IDListT,IDArticolo,Prezzo,ISNULL(Sconto,0) AS Sconto,ISNULL(Deduzione,0) AS Deduzione,ISNULL(DaQta,0) AS DaQta,ISNULL(AQta,999999) AS AQta,ISNULL(Attivo,1) AS Attivo,ISNULL(Note,'') AS Note FROM ListinoD WHERE ISNULL([DataMod],[DataIns]) > @DataRichiesta")
        ' Declares the date parameter for the incremental price-list lines.
        cmdUltimiListiniPrezziDPerClient.Parameters.Add(MyCastDB.NuovoParametro("@DataRichiesta", MyCastDB.tipiDati.Data, 50))


    End Sub

End Class
End Namespace
