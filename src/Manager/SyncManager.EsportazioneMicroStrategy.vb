Imports Microsoft.VisualBasic
Imports System.IO
Imports DorvoRio.fendalia.common
Imports System.Data.Common
Imports System.Windows.Forms
Imports DorvoRio.PDF_Creator.Printing
Imports DorvoRio.fendalia.Localizable
Imports System.Xml
Imports System.Xml.Schema
Imports System.Xml.Serialization
Imports DorvoRio.fendalia.Utility
Imports DorvoRio.NegoziManager
Imports System.Windows.Forms.ToolStripItemOverflow
Imports System.Security.Cryptography
Imports DorvoRio.fendalia.Localizable.frmMsgBox
Imports System.Text
Imports DorvoRio.fendalia.common.SQLDatabase
Imports System.Data.SqlClient
Imports DorvoRio.fendalia.common.MyCastDB

Namespace Manager
Partial Public Class SyncManager


    ''' <summary>
    ''' Refreshes 14 lookup tables. Each one is fully replaced by the Desvar rows with its key: for
    ''' example GRP fills tblGruppo and REP fills tblReparto, and STAGIONEMETEO and STAGIONECOMM
    ''' fill tblStagione and tblCollezione. Sizes and colours also copy Sequenza.
    ''' </summary>
    Public Sub caricaTabelleDaDesVar()
        ' aggiorna tutte le tabelle delle serie presenti in desvar
        Dim cmImpostaGruppi As DbCommand
        Dim cmImpostaLinea As DbCommand
        Dim cmImpostaReparto As DbCommand
        Dim cmImpostaFamiglia As DbCommand
        Dim cmImpostaMarchio As DbCommand
        Dim cmImpostaAzioneVendita As DbCommand
        Dim cmImpostaTipologia As DbCommand
        Dim cmImpostaStagione As DbCommand
        Dim cmImpostaCollezione As DbCommand
        Dim cmImpostaFascia As DbCommand
        Dim cmImpostaOcasioneUso As DbCommand
        Dim cmImpostaSesso As DbCommand
        Dim cmImpostaTaglia As DbCommand
        Dim cmImpostaColore As DbCommand

        Dim cmEliminaGruppi As DbCommand
        Dim cmEliminaLinea As DbCommand
        Dim cmEliminaReparto As DbCommand
        Dim cmEliminaFamiglia As DbCommand
        Dim cmEliminaMarchio As DbCommand
        Dim cmEliminaAzioneVendita As DbCommand
        Dim cmEliminaTipologia As DbCommand
        Dim cmEliminaStagione As DbCommand
        Dim cmEliminaCollezione As DbCommand
        Dim cmEliminaFascia As DbCommand
        Dim cmEliminaOcasioneUso As DbCommand
        Dim cmEliminaSesso As DbCommand
        Dim cmEliminaTaglia As DbCommand
        Dim cmEliminaColore As DbCommand


        'mev generica eliminazione collegamento su tblDesvar
        cmEliminaGruppi = MyCastDB.NuovoCommand("DELETE FROM tblGruppo", fendalia.common.SQLDatabase.getDefaultOpenConnection)
        'precarica i gruppi: da Desvar a tblGruppo
        cmImpostaGruppi = MyCastDB.NuovoCommand("INSERT INTO tblGruppo (Codice, Descrizione) SELECT Codice, Descrizione FROM Desvar WHERE (Chiave = 'GRP')", fendalia.common.SQLDatabase.getDefaultOpenConnection)

        'mev generica eliminazione collegamento su tblDesvar
        cmEliminaLinea = MyCastDB.NuovoCommand("DELETE FROM tblLinea", fendalia.common.SQLDatabase.getDefaultOpenConnection)
        'precarica le linee: da Desvar a tblLinea
        cmImpostaLinea = MyCastDB.NuovoCommand("INSERT INTO tblLinea (Codice, Descrizione) SELECT Codice, Descrizione FROM Desvar WHERE (Chiave = 'LIN')", fendalia.common.SQLDatabase.getDefaultOpenConnection)

        'mev generica eliminazione collegamento su tblDesvar
        cmEliminaReparto = MyCastDB.NuovoCommand("DELETE FROM tblReparto", fendalia.common.SQLDatabase.getDefaultOpenConnection)
        'precarica i reparti: da Desvar a tblReparto
        cmImpostaReparto = MyCastDB.NuovoCommand("INSERT INTO tblReparto (Codice, Descrizione) SELECT Codice, Descrizione FROM Desvar WHERE (Chiave = 'REP')", fendalia.common.SQLDatabase.getDefaultOpenConnection)
        'mev generica eliminazione collegamento su tblDesvar
        cmEliminaFamiglia = MyCastDB.NuovoCommand("DELETE FROM tblFamiglia", fendalia.common.SQLDatabase.getDefaultOpenConnection)
        'precarica le famiglie: da Desvar a tblFamiglia
        cmImpostaFamiglia = MyCastDB.NuovoCommand("INSERT INTO tblFamiglia (Codice, Descrizione) SELECT Codice, Descrizione FROM Desvar WHERE (Chiave = 'FAM')", fendalia.common.SQLDatabase.getDefaultOpenConnection)

        'mev generica eliminazione collegamento su tblDesvar
        cmEliminaMarchio = MyCastDB.NuovoCommand("DELETE FROM tblMarchio", fendalia.common.SQLDatabase.getDefaultOpenConnection)
        'precarica i marchi: da Desvar a tblMarchio
        cmImpostaMarchio = MyCastDB.NuovoCommand("INSERT INTO tblMarchio (Codice, Descrizione) SELECT Codice, Descrizione FROM Desvar WHERE (Chiave = 'MAR')", fendalia.common.SQLDatabase.getDefaultOpenConnection)

        'mev generica eliminazione collegamento su tblDesvar
        cmEliminaAzioneVendita = MyCastDB.NuovoCommand("DELETE FROM tblAzioneVendita", fendalia.common.SQLDatabase.getDefaultOpenConnection)
        'precarica le azioni di vendita: da Desvar a tblAzioneVendita
        cmImpostaAzioneVendita = MyCastDB.NuovoCommand("INSERT INTO tblAzioneVendita (Codice, Descrizione) SELECT Codice, Descrizione FROM Desvar WHERE (Chiave = 'RAV')", fendalia.common.SQLDatabase.getDefaultOpenConnection)

        'mev generica eliminazione collegamento su tblDesvar
        cmEliminaTipologia = MyCastDB.NuovoCommand("DELETE FROM tblTipologia", fendalia.common.SQLDatabase.getDefaultOpenConnection)
        'precarica le tipologie: da Desvar a tblTipologia
        cmImpostaTipologia = MyCastDB.NuovoCommand("INSERT INTO tblTipologia (Codice, Descrizione) SELECT Codice, Descrizione FROM Desvar WHERE (Chiave = 'TIP')", fendalia.common.SQLDatabase.getDefaultOpenConnection)

        'mev generica eliminazione collegamento su tblDesvar
        cmEliminaStagione = MyCastDB.NuovoCommand("DELETE FROM tblStagione", fendalia.common.SQLDatabase.getDefaultOpenConnection)
        'precarica le stagioni: da Desvar a tblStagione
        cmImpostaStagione = MyCastDB.NuovoCommand("INSERT INTO tblStagione (Codice, Descrizione) SELECT Codice, Descrizione FROM Desvar WHERE (Chiave = 'STAGIONEMETEO')", fendalia.common.SQLDatabase.getDefaultOpenConnection)

        'mev generica eliminazione collegamento su tblDesvar
        cmEliminaCollezione = MyCastDB.NuovoCommand("DELETE FROM tblCollezione", fendalia.common.SQLDatabase.getDefaultOpenConnection)
        'precarica le collezioni: da Desvar a tblCollezione
        cmImpostaCollezione = MyCastDB.NuovoCommand("INSERT INTO tblCollezione (Codice, Descrizione) SELECT Codice, Descrizione FROM Desvar WHERE (Chiave = 'STAGIONECOMM')", fendalia.common.SQLDatabase.getDefaultOpenConnection)

        'mev generica eliminazione collegamento su tblDesvar
        cmEliminaFascia = MyCastDB.NuovoCommand("DELETE FROM tblFascia", fendalia.common.SQLDatabase.getDefaultOpenConnection)
        'carica le fasce di prezzo: da Desvar a tblFascia
        cmImpostaFascia = MyCastDB.NuovoCommand("INSERT INTO tblFascia (Codice, Descrizione) SELECT Codice, Descrizione FROM Desvar WHERE (Chiave = 'FAS')", fendalia.common.SQLDatabase.getDefaultOpenConnection)

        'mev generica eliminazione collegamento su tblDesvar
        cmEliminaOcasioneUso = MyCastDB.NuovoCommand("DELETE FROM tblOccasioneUso", fendalia.common.SQLDatabase.getDefaultOpenConnection)
        'carica le occasioni di uso: da Desvar a tblOccasioneUso
        cmImpostaOcasioneUso = MyCastDB.NuovoCommand("INSERT INTO tblOccasioneUso (Codice, Descrizione) SELECT Codice, Descrizione FROM Desvar WHERE (Chiave = 'OCC')", fendalia.common.SQLDatabase.getDefaultOpenConnection)

        'mev generica eliminazione collegamento su tblDesvar
        cmEliminaSesso = MyCastDB.NuovoCommand("DELETE FROM tblSesso", fendalia.common.SQLDatabase.getDefaultOpenConnection)
        'carica il sesso: da Desvar a tblSesso
        cmImpostaSesso = MyCastDB.NuovoCommand("INSERT INTO tblSesso (Codice, Descrizione) SELECT Codice, Descrizione FROM Desvar WHERE (Chiave = 'SES')", fendalia.common.SQLDatabase.getDefaultOpenConnection)

        'mev generica eliminazione collegamento su tblDesvar
        cmEliminaTaglia = MyCastDB.NuovoCommand("DELETE FROM tblTaglia", fendalia.common.SQLDatabase.getDefaultOpenConnection)
        'carica le taglie: da Desvar a tblTaglia
        'da 2.4.6 le taglie sono caricate ordinate. In questo modo le tabelle contenendo  il campo Sequenza, memorizzeranno il vero ordinamento
        cmImpostaTaglia = MyCastDB.NuovoCommand("INSERT INTO tblTaglia (Codice, Descrizione, Sequenza) SELECT Codice, Descrizione, Sequenza FROM Desvar WHERE (Chiave = 'TAGLIA') ORDER BY Sequenza", fendalia.common.SQLDatabase.getDefaultOpenConnection)

        'mev generica eliminazione collegamento su tblDesvar
        cmEliminaColore = MyCastDB.NuovoCommand("DELETE FROM tblColore", fendalia.common.SQLDatabase.getDefaultOpenConnection)
        'carica i colori: da Desvar a tblColore
        'da 2.4.6 i colori sono caricati ordinati. In questo modo le tabelle contenendo  il campo Sequenza, memorizzeranno il vero ordinamento
        cmImpostaColore = MyCastDB.NuovoCommand("INSERT INTO tblColore (Codice, Descrizione, Sequenza) SELECT Codice, Descrizione, Sequenza FROM Desvar WHERE (Chiave = 'COLORE') ORDER BY Sequenza", fendalia.common.SQLDatabase.getDefaultOpenConnection)

        ' Each table is emptied and then refilled from the Desvar rows with its key, one table
        ' after another and without a transaction. If one command throws, the tables before it are
        ' already refreshed and the ones after it are left as they were. If the failure is in an
        ' insert, its table stays empty.
        Try
            cmEliminaGruppi.ExecuteNonQuery()
            cmImpostaGruppi.ExecuteNonQuery()
            cmEliminaLinea.ExecuteNonQuery()
            cmImpostaLinea.ExecuteNonQuery()
            cmEliminaReparto.ExecuteNonQuery()
            cmImpostaReparto.ExecuteNonQuery()
            cmEliminaFamiglia.ExecuteNonQuery()
            cmImpostaFamiglia.ExecuteNonQuery()
            cmEliminaMarchio.ExecuteNonQuery()
            cmImpostaMarchio.ExecuteNonQuery()
            cmEliminaAzioneVendita.ExecuteNonQuery()
            cmImpostaAzioneVendita.ExecuteNonQuery()
            cmEliminaTipologia.ExecuteNonQuery()
            cmImpostaTipologia.ExecuteNonQuery()
            cmEliminaStagione.ExecuteNonQuery()
            cmImpostaStagione.ExecuteNonQuery()
            cmEliminaCollezione.ExecuteNonQuery()
            cmImpostaCollezione.ExecuteNonQuery()
            cmEliminaFascia.ExecuteNonQuery()
            cmImpostaFascia.ExecuteNonQuery()
            cmEliminaOcasioneUso.ExecuteNonQuery()
            cmImpostaOcasioneUso.ExecuteNonQuery()
            cmEliminaSesso.ExecuteNonQuery()
            cmImpostaSesso.ExecuteNonQuery()
            cmEliminaTaglia.ExecuteNonQuery()
            cmImpostaTaglia.ExecuteNonQuery()
            cmEliminaColore.ExecuteNonQuery()
            cmImpostaColore.ExecuteNonQuery()


        Catch ex As Exception
            ' The error is only shown to the user and not rethrown, so the caller continues as if
            ' the refresh had succeeded.
            frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces all delivery-note reasons with the Desvar rows whose key is CAUSALE, splitting the
    ''' Lingue field into one type column and five bit columns.
    ''' </summary>
    Public Sub caricaTabellaCausaliBolleDaDesVar()
        ''aggiorna la tabella tblCausaleBolle, richiamando dalla tabella Desvar le CAUSALE
        Dim cmDeleteCausaliBolle As DbCommand
        Dim cmCaricaCausaliBolleInTabella As DbCommand

        ' Lingue is read by fixed position: 1-2 give TipoImporto, and the single characters at 4,
        ' 6, 8, 10 and 12 are the flags S, F, P, C and D. Positions 3, 5, 7, 9 and 11 are never
        ' read, so any separator there works. For example, "TI S F P C D" gives TipoImporto "TI"
        ' and all five bits set to 1. Each flag letter is replaced with '1' before the cast to
        ' bit, so moving a flag by one position changes which column it sets.
        cmDeleteCausaliBolle = MyCastDB.NuovoCommand("DELETE FROM tblCausaleBolle", fendalia.common.SQLDatabase.getDefaultOpenConnection)
        '128 Aggiungo il campo CreaFilePL
        cmCaricaCausaliBolleInTabella = MyCastDB.NuovoCommand("INSERT INTO tblCausaleBolle (Codice, Descrizione, Sequenza, TipoImporto, StampaImporto, Fattura, CaricaPL, CreaFilePL, DatiDDTInRiga) SELECT[Codice],[Descrizione],[Sequenza],substring([Lingue],1,2) AS TipoImporto,cast(replace(substring([Lingue],4,1),'S',1) AS bit) AS StampaImporto,cast(replace(substring([Lingue],6,1),'F',1) AS bit) AS Fattura, cast(replace(substring([Lingue],8,1),'P',1) AS bit) AS CaricaPL, cast(replace(substring([Lingue],10,1),'C',1) AS bit) AS CreaFilePL, cast(replace(substring([Lingue],12,1),'D',1) AS bit) AS DatiDDTInRiga FROM [Desvar] WHERE [Chiave]='CAUSALE' ORDER BY Sequenza", fendalia.common.SQLDatabase.getDefaultOpenConnection)

        'attenzione sotto la spiegazione della query:

        'tblCausaleBolle(Codice, Descrizione, Sequenza, TipoImporto, StampaImporto, Fattura, CaricaPL, CreaFilePL, DatiDDTInRiga)
        'Desvar
        'Codice,Descrizione, Sequenza, Lingue
        'Lingue è composta da:         
        '   - Tipo Importo Bolla: 2 caratteri ( valori possibili TI ,II ,IF ), i caratteri nella 1° e 2° posizione
        '   - Stampa Importo: 1 carattere possibili S = True altrimenti False), carattere nella 4° posizione
        '   - Fattura: 1 carattere possibili F = True altrimenti False), carattere nella 6° posizione
        '   - CaricaPL: P nella 8° posizione, CreaFilePL: C nella 10° posizione, DatiDDTInRiga: D nella 12° posizione

        'substring([Lingue],1,2)    AS TipoImporto
        'carattere nelle posizioni 1 e 2

        'cast(replace(substring([Lingue],4,1),'S',1) AS bit)
        'sostituisce il valore S con 1 e lo converte in bit


        Try
            ' The delete runs first. If the insert then fails, tblCausaleBolle stays empty until
            ' the next successful run.
            cmDeleteCausaliBolle.ExecuteNonQuery()
            cmCaricaCausaliBolleInTabella.ExecuteNonQuery()
        Catch ex As Exception
            frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Relays the progress events of the four sources in the Handles clause as this class's own
    ''' OperazioneInCorso event.
    ''' </summary>
    Private Sub LanciaOperazioneInCorso(ByVal avanzamento As Integer, ByVal totale As Integer) Handles FM.OperazioneInCorso, SCM.ImportazioneInCorso, TRM.ImportazioneInCorso, MAM.ImportazioneInCorso
        RaiseEvent OperazioneInCorso(avanzamento, totale)
    End Sub

    ''' <summary>
    ''' Relays the completion events of the same sources as OperazioneCompletata.
    ''' </summary>
    Private Sub LanciaOperazioneCompletata() Handles FM.OperazioneCompletata, SCM.ImportazioneCompletata, TRM.ImportazioneCompletata, MAM.ImportazioneCompletata
        RaiseEvent OperazioneCompletata()
    End Sub

    Private Sub SyncManager_OperazioneCompletata() Handles Me.OperazioneCompletata

    End Sub

#Region "FILE XML"
#Region "EXPORT XML"
    ''' <summary>
    ''' 1.2.4 crea e aggiorna il file XML MICROSTRATEGY(1.2.3+1.2.4) con i dati da inviare al negozio.
    ''' </summary>
    ''' <param name="appNeg"></param>
    ''' <param name="appDaData"></param>
    ''' <param name="appFinoA"></param>
    ''' <param name="fileXML"></param>
    ''' <remarks></remarks>
    Public Sub ExportaMicroStrategy(ByVal appNeg As Negozio, ByVal appDaData As Date, ByVal appFinoA As Date, ByRef fileXML As XmlDocument)
        'PRepara i dati che saranno inviati al negozio

        If fileXML Is Nothing Then
            ' This throw happens before the Try block, so it is logged here and not by the catch
            ' below.
            fendalia.common.MyLog.SystemError("ExportMicro", appNeg.IDNegozio & ": File XML non inizializzato", Nothing)
            Throw New Exception("Errore. File XML non inizializzato")
        End If
        ' The document element must be either missing or the storeCollection element. A document
        ' that already went through this method keeps its XML declaration, which is not added
        ' again.
        Dim xmlRoot As XmlNode = fileXML.DocumentElement
        If xmlRoot Is Nothing Then
            xmlRoot = fileXML.CreateElement("storeCollection")
        End If
        If Not xmlRoot.Name = "storeCollection" Then
            fendalia.common.MyLog.SystemError("ExportMicro", appNeg.IDNegozio & ": File XML  non corretto. La root è:" & xmlRoot.Name, Nothing)
            Throw New Exception("Errore. File XML non corretto. La root è:" & xmlRoot.Name)
        End If

        Try

            '1.2.4 
            ' Crea il tag <?xml version="1.0" encoding="utf-8" standalone="yes" ?>
            Dim declarationNode As XmlDeclaration = fileXML.CreateXmlDeclaration("1.0", "utf-8", "yes")
            ' When the document is empty, DocumentElement is Nothing and the declaration is
            ' appended at the end. The root created above is only appended after it, so the
            ' declaration still comes first.
            If Not TypeOf fileXML.FirstChild Is XmlDeclaration Then
                fileXML.InsertBefore(declarationNode, fileXML.DocumentElement)
            End If

            ' se il nodo negozio è NULL, non è mai stato creato (al giro precedente non erano presenti movimenti o giacenze). Crea il nodo
            ' cerco il nodo associato a quel negozio
            Dim xmlNegozio As XmlNode = fileXML.SelectSingleNode("./storeCollection/store[@id='" & appNeg.IDNegozio & "']")
            'non c'è, perciò devo crearla 
            If xmlNegozio Is Nothing Then
                xmlNegozio = fileXML.CreateElement("store")
                Dim attrib As XmlAttribute
                attrib = fileXML.CreateAttribute("", "id", "")
                ' The store's id and dradetixId both take the shop code, and the currency is always
                ' EUR.
                attrib.Value = appNeg.IDNegozio
                xmlNegozio.Attributes.Append(attrib)
                attrib = fileXML.CreateAttribute("", "dradetixId", "")
                attrib.Value = appNeg.IDNegozio
                xmlNegozio.Attributes.Append(attrib)
                attrib = fileXML.CreateAttribute("", "currency", "")
                attrib.Value = "EUR"
                xmlNegozio.Attributes.Append(attrib)
                ' If the root was created above, the store hangs on a detached root until the root
                ' is appended at the end.
                xmlRoot.AppendChild(xmlNegozio)
            End If

            '1. inserimento movimenti  
            EsportaMicroStrategyInserimentoMovimenti(appNeg, appDaData, appFinoA, xmlNegozio, fileXML)
            '2. esportazioni giacenze alla data di inizio
            EsportaMicroStrategyInserimentoStock(appNeg, appDaData, appFinoA, 0, xmlNegozio, fileXML)
            ' The root is attached to the document here, after the store content is built. When
            ' the root was already the document element, AppendChild moves it to the end rather
            ' than adding a second root.
            fileXML.AppendChild(xmlRoot)

        Catch ex As Exception
            fendalia.common.MyLog.SystemError("EsportaMicroStrategy", ex.Message, ex)
            Throw ex
        End Try

    End Sub
    ''' <summary>
    ''' Copies the shop's stock into the temporary table, recalculates the totals at allaData,
    ''' removes the zero rows, and then writes a startup movement section and a stock section for
    ''' the shop.
    ''' </summary>
    Public Sub ExportaMicroStrategyStartUP(ByVal appNeg As Negozio, ByVal allaData As Date, _
                                           ByRef fileXML As XmlDocument)
        Try
            'QUERY DI INSERIMENTO DI TUTTI I RECORD DI GIACENZA AL GIORNO DI PARTENZA
            Dim giaMan As New GiacenzeManager

            Dim cmStartUPPrelimare As DbCommand
            ' The table name is concatenated into the SQL, so strTabellaTemporanea must hold a
            ' plain table name. TRUNCATE empties the whole table, not only the rows for this shop.
            cmStartUPPrelimare = NuovoCommand("TRUNCATE TABLE " & strTabellaTemporanea, getDefaultOpenConnection())
            cmStartUPPrelimare.ExecuteNonQuery()

            Dim cmStartUPPrelimare_Insert As DbCommand
            ' SELECT * means the temporary table must have the same columns, in the same order, as
            ' Giacenza.
            cmStartUPPrelimare_Insert = NuovoCommand("INSERT INTO " & strTabellaTemporanea & " SELECT * FROM Giacenza WHERE IDNegozio=@IDNegozio ", getDefaultOpenConnection())
            cmStartUPPrelimare_Insert.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 50))
            ' A Nothing shop code is sent as an empty string, not as DBNull.
            cmStartUPPrelimare_Insert.Parameters("@IDNegozio").Value = If(appNeg.IDNegozio, String.Empty)
            cmStartUPPrelimare_Insert.ExecuteNonQuery()

            ' The totals are recalculated inside the temporary table, so the Giacenza rows copied
            ' from are not touched.
            giaMan.RicalcoloTotaleGiacenze(appNeg.IDNegozio, allaData, strTabellaTemporanea, False)

            Dim cmStartUPDeleteZeroRecord As DbCommand

            ' Only rows with a total of exactly zero are dropped, so negative totals are still
            ' exported.
            cmStartUPDeleteZeroRecord = NuovoCommand("DELETE FROM " & strTabellaTemporanea & " WHERE GiacenzaTotale=0", getDefaultOpenConnection())
            cmStartUPDeleteZeroRecord.ExecuteNonQuery()

            ' This check runs only after the temporary table has been truncated and refilled. A
            ' Nothing document therefore fails after that database work is done.
            If fileXML Is Nothing Then
                fendalia.common.MyLog.SystemError("ExportMicro", appNeg.IDNegozio & ": File XML non inizializzato", Nothing)
                Throw New Exception("Errore. File XML non inizializzato")
            End If
            Dim xmlRoot As XmlNode = fileXML.DocumentElement
            If xmlRoot Is Nothing Then
                xmlRoot = fileXML.CreateElement("storeCollection")
            End If
            If Not xmlRoot.Name = "storeCollection" Then
                fendalia.common.MyLog.SystemError("ExportMicro", appNeg.IDNegozio & ": File XML  non corretto. La root è:" & xmlRoot.Name, Nothing)
                Throw New Exception("Errore. File XML non corretto. La root è:" & xmlRoot.Name)
            End If

            Try

                '1.2.4 
                ' Crea il tag <?xml version="1.0" encoding="utf-8" standalone="yes" ?>
                Dim declarationNode As XmlDeclaration = fileXML.CreateXmlDeclaration("1.0", "utf-8", "yes")
                If Not TypeOf fileXML.FirstChild Is XmlDeclaration Then
                    fileXML.InsertBefore(declarationNode, fileXML.DocumentElement)
                End If

                ' se il nodo negozio è NULL, non è mai stato creato (al giro precedente non erano presenti movimenti o giacenze). Crea il nodo
                ' cerco il nodo associato a quel negozio
                Dim xmlNegozio As XmlNode = fileXML.SelectSingleNode("./storeCollection/store[@id='" & appNeg.IDNegozio & "']")
                'non c'è, perciò devo crearla 
                If xmlNegozio Is Nothing Then
                    xmlNegozio = fileXML.CreateElement("store")
                    Dim attrib As XmlAttribute
                    attrib = fileXML.CreateAttribute("", "id", "")
                    attrib.Value = appNeg.IDNegozio
                    xmlNegozio.Attributes.Append(attrib)
                    attrib = fileXML.CreateAttribute("", "dradetixId", "")
                    attrib.Value = appNeg.IDNegozio
                    xmlNegozio.Attributes.Append(attrib)
                    attrib = fileXML.CreateAttribute("", "currency", "")
                    attrib.Value = "EUR"
                    xmlNegozio.Attributes.Append(attrib)
                    xmlRoot.AppendChild(xmlNegozio)
                End If

                '1. inserimento movimenti
                EsportaMicroStrategyMovimentoStartUP(appNeg, allaData, xmlNegozio, fileXML)

                '2. esportazione giacenze alla data di inizio
                EsportaMicroStrategyInserimentoStock_PERSTARTUP(appNeg, allaData, xmlNegozio, fileXML)
                fileXML.AppendChild(xmlRoot)

            Catch ex As Exception
                fendalia.common.MyLog.SystemError("EsportaMicroStrategytartUP", ex.Message, ex)
                Throw New Exception("Errore in EsportaMicroStrategytartUP", ex)

            End Try
        Catch ex As Exception
            ' Errors from the inner block reach the caller wrapped twice. The validation throws
            ' above are wrapped only once, here.
            Throw New Exception("Errore nell'esportazone del startup", ex)

        End Try

    End Sub
    ''' <summary>
    ''' Deletes every pending-deletion row for the shop. Errors are wrapped in a new exception and
    ''' passed to the caller.
    ''' </summary>
    Public Sub EliminaCancellazioniPerNegozio(ByVal appNeg As Negozio)
        Try
            '2.4.16 svuota la tabella delle cancellazioni per negozi
            Dim cmEliminaCanzellazioni As DbCommand
            cmEliminaCanzellazioni = MyCastDB.NuovoCommand("DELETE FROM CANCELLAZIONI WHERE IDNegozio=@idNegozio", fendalia.common.SQLDatabase.getDefaultOpenConnection)

            ''valorizzo il parametro della query
            cmEliminaCanzellazioni.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 50))
            cmEliminaCanzellazioni.Parameters("@IDNegozio").Value = appNeg.IDNegozio

            'elimino le cancellazioni del negozio
            cmEliminaCanzellazioni.ExecuteNonQuery()
        Catch ex As Exception
            Throw New Exception("Errore nell'eliminazione delle cancellazioni", ex)
        End Try

    End Sub
    ''' <summary>
    ''' Per ogni giorno del periodo aggiunge al negozio un nodo date (day="aaaa-mm-gg") con i suoi
    ''' movements: vendite, carichi da fornitori esterni e trasferimenti fra negozi di quel giorno.
    ''' </summary>
    Private Sub EsportaMicroStrategyInserimentoMovimenti(ByVal appNeg As Negozio, ByVal appDaData As Date, ByVal appFinoA As Date, _
                                                         ByRef xmlNegozio As XmlNode, ByRef fileXML As XmlDocument)
        Dim lo As New exportXMLDataContext
        Try
            lo.CommandTimeout = CFGManager.RptTimeoutComandoSql
            Dim vendite As IQueryable(Of getSalesSyncDradetixResult) = lo.getSalesSyncDradetix(appNeg.IDNegozio, appDaData, appFinoA)
            Dim movExt As IQueryable(Of getMovExtSyncDradetixResult) = lo.getMovExtSyncDradetix(appNeg.IDNegozio, appDaData, appFinoA)
            Dim movInt As IQueryable(Of getMovIntSyncDradetixResult) = lo.getMovIntSyncDradetix(appNeg.IDNegozio, appDaData, appFinoA)
            Dim giorno As Date = appDaData.Date
            While giorno <= appFinoA.Date
                Dim strData As String = giorno.Year & "-" & giorno.Month.ToString.PadLeft(2, "0"c) & "-" & giorno.Day.ToString.PadLeft(2, "0"c)
                Dim xmlDate As XmlNode = xmlNegozio.SelectSingleNode("./date[@day='" & strData & "']")
                If xmlDate Is Nothing Then
                    xmlDate = fileXML.CreateElement("", "date", "")
                    Dim xmlAttrib As XmlAttribute = fileXML.CreateAttribute("", "day", "")
                    xmlAttrib.Value = strData
                    xmlDate.Attributes.Append(xmlAttrib)
                    xmlNegozio.AppendChild(xmlDate)
                End If
                Dim xmlMovimenti As XmlNode = fileXML.CreateElement("", "movements", "")
                MicroStrategyVenditeInData(vendite, strData, xmlMovimenti, fileXML)
                MicroStrategyExternalSupplierInData(movExt, strData, xmlMovimenti, fileXML)
                MicroStrategyInternalSupplierInData(movInt, strData, xmlMovimenti, fileXML)
                If xmlMovimenti.HasChildNodes Then xmlDate.AppendChild(xmlMovimenti)
                giorno = giorno.AddDays(1)
            End While
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("EsportaMicroStrategyInserimentoMovimenti", ex.Message, ex)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Adds one onHand row per stock record of the shop, under a stock node dated today.
    ''' </summary>
    Private Sub EsportaMicroStrategyInserimentoStock(ByVal appNeg As Negozio, ByVal appDaData As Date, ByVal appFinoA As Date, ByVal intSoloQuantitàDiverseDaZero As Integer, _
                                                     ByRef xmlNegozio As XmlNode, ByRef fileXML As XmlDocument)

        'crea XML inerente alla giacenza alla data di inizio
        Dim lo As New exportXMLDataContext
        Try
            ' The timeout comes from configuration, because the stock query can run longer than
            ' the default.
            lo.CommandTimeout = CFGManager.RptTimeoutComandoSql
            Dim elenco As IQueryable(Of getStockSyncDradetixResult)
            Dim dtData As Date
            Dim xmlDate As XmlNode
            Dim xmlAttrib As XmlAttribute
            Dim xmlValore As XmlNode
            Dim xmlStock As XmlNode
            'chiamo SQL server attraverso l'oggetto LINQ to SQL (lo)
            elenco = lo.getStockSyncDradetix(appNeg.IDNegozio, appDaData, appFinoA, intSoloQuantitàDiverseDaZero)
            ' Count and the For Each below each run the query on the server. When it returns no
            ' rows, no stock node is created or cleared.
            If elenco.Count > 0 Then
                ' The stock day is today's date, not appDaData or appFinoA. It is written as
                ' year-month-day, with month and day padded to two digits, so month 3 becomes
                ' "03".
                dtData = Now
                ' The XPath matches the day attribute written below, so a second run on the same
                ' day reuses the existing stock node instead of adding another one.
                xmlDate = xmlNegozio.SelectSingleNode("./stock[@day='" & dtData.Year & "-" & dtData.Month.ToString.PadLeft(2, Convert.ToChar("0")) & "-" & dtData.Day.ToString.PadLeft(2, Convert.ToChar("0")) & "']")
                If xmlDate Is Nothing Then
                    xmlDate = fileXML.CreateElement("", "stock", "")
                    xmlAttrib = fileXML.CreateAttribute("", "day", "")
                    xmlAttrib.Value = dtData.Year & "-" & dtData.Month.ToString.PadLeft(2, Convert.ToChar("0")) & "-" & dtData.Day.ToString.PadLeft(2, Convert.ToChar("0"))
                    xmlDate.Attributes.Append(xmlAttrib)
                    xmlNegozio.AppendChild(xmlDate)

                Else
                    'devo eliminare solo le giacenze dopo il caricamento dei movimenti
                    Dim xmlGis As XmlNode
                    ' An existing day node is cleared only when it already holds onHand rows.
                    ' Otherwise the new rows are appended beside its current content.
                    xmlGis = xmlDate.SelectSingleNode("./onHand")
                    If Not xmlGis Is Nothing Then
                        CType(xmlDate, XmlElement).IsEmpty = True
                    End If

                End If

                For Each appStock As getStockSyncDradetixResult In elenco
                    xmlStock = fileXML.CreateElement("", "onHand", "")
                    xmlStock.AppendChild(CreaSku(appStock.Articolo, appStock.Collezione, appStock.Taglia, appStock.Colore, appStock.TipoSku, String.Empty, fileXML))  'Sku di tipo ARTAGCOL
                    xmlValore = fileXML.CreateElement("", "onHandQty", "")
                    xmlValore.AppendChild(intToXml(appStock.Giacenza, False, fileXML, 18))
                    xmlStock.AppendChild(xmlValore)
                    'Tag costo
                    xmlValore = fileXML.CreateElement("", "itemOnHandCost", "")
                    xmlValore.AppendChild(decToXML(appStock.Costo, fileXML))
                    xmlStock.AppendChild(xmlValore)
                    xmlDate.AppendChild(xmlStock)
                Next
            End If
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("EsportaMicroStrategyInserimentoStock", ex.Message, ex)
            Throw ex

        End Try
    End Sub
    ''' <summary>
    ''' Same layout as the regular stock section, but it is built from getStartUP with the quantity
    ''' taken from Quantita.
    ''' </summary>
    Private Sub EsportaMicroStrategyInserimentoStock_PERSTARTUP(ByVal appNeg As Negozio, ByVal appFinoA As Date, _
                                                                ByRef xmlNegozio As XmlNode, ByRef fileXML As XmlDocument)

        'crea XML inerente alla giacenza alla data di inizio
        Dim lo As New exportXMLDataContext

        Try
            lo.CommandTimeout = CFGManager.RptTimeoutComandoSql
            Dim elenco As IQueryable(Of getStartUPResult)
            Dim xmlDate As XmlNode
            Dim xmlAttrib As XmlAttribute
            Dim xmlValore As XmlNode
            Dim xmlStock As XmlNode

            'chiamo SQL server attraverso l'oggetto LINQ to SQL (lo)
            elenco = lo.getStartUP
            If elenco.Count > 0 Then
                ' Unlike the regular export, the startup stock is dated at the startup date passed
                ' in, not at today's date.
                Dim dtData As Date = appFinoA

                xmlDate = xmlNegozio.SelectSingleNode("./stock[@day='" & dtData.Year & "-" & dtData.Month.ToString.PadLeft(2, Convert.ToChar("0")) & "-" & dtData.Day.ToString.PadLeft(2, Convert.ToChar("0")) & "']")
                If xmlDate Is Nothing Then
                    xmlDate = fileXML.CreateElement("", "stock", "")
                    xmlAttrib = fileXML.CreateAttribute("", "day", "")
                    xmlAttrib.Value = dtData.Year & "-" & dtData.Month.ToString.PadLeft(2, Convert.ToChar("0")) & "-" & dtData.Day.ToString.PadLeft(2, Convert.ToChar("0"))
                    xmlDate.Attributes.Append(xmlAttrib)
                    xmlNegozio.AppendChild(xmlDate)

                Else
                    'devo eliminare solo le giacenze dopo il caricamento dei movimenti
                    Dim xmlGis As XmlNode
                    xmlGis = xmlDate.SelectSingleNode("./onHand")
                    If Not xmlGis Is Nothing Then
                        xmlDate.RemoveAll()
                    End If

                End If


                For Each appStock As getStartUPResult In elenco
                    xmlStock = fileXML.CreateElement("", "onHand", "")
                    xmlStock.AppendChild(CreaSku(appStock.Articolo, appStock.Collezione, appStock.Taglia, appStock.Colore, appStock.TipoSku, String.Empty, fileXML))  'Sku di tipo ARTAGCOL
                    xmlValore = fileXML.CreateElement("", "onHandQty", "")
                    xmlValore.AppendChild(intToXml(appStock.Quantita, False, fileXML, 18))
                    xmlStock.AppendChild(xmlValore)
                    'Tag costo
                    xmlValore = fileXML.CreateElement("", "itemOnHandCost", "")
                    xmlValore.AppendChild(decToXML(appStock.Costo, fileXML))
                    xmlStock.AppendChild(xmlValore)
                    xmlDate.AppendChild(xmlStock)

                Next


            End If
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("EsportaMicroStrategyInserimentoStock_PERSTARTUP", ex.Message, ex)
            Throw ex

        End Try
    End Sub

    ''' <summary>
    ''' Adds a date node for the startup day, holding a movements node with one movement per startup
    ''' row.
    ''' </summary>
    Private Sub EsportaMicroStrategyMovimentoStartUP(ByVal appNeg As Negozio, ByVal dallaData As Date, _
                                                    ByRef xmlNegozio As XmlNode, ByRef fileXML As XmlDocument)
        Dim lo As New exportXMLDataContext  'Oggetto collegamento a database MSSQL con LINQ to SQL
        Try
            lo.CommandTimeout = CFGManager.RptTimeoutComandoSql ' 2.4.13 timeout da configurazione
            Dim elenco As IEnumerable(Of getStartUPResult)

            ' The lambda returns its parameter unchanged, so this projection keeps every
            ' getStartUP row as it is.
            Dim varParameter As System.Linq.Expressions.ParameterExpression = System.Linq.Expressions.Expression.Parameter(GetType(getStartUPResult), "appArt")


            elenco = lo.getStartUP.Select(System.Linq.Expressions.Expression.Lambda(Of Func(Of getStartUPResult, getStartUPResult))(varParameter, varParameter))


            Dim xmlProcessDate As XmlNode   '2.4.11 rinomina tag Giacenze in processDate
            Dim xmlAttrib As XmlAttribute


            Dim dtData As String
            ' A new date node is always created and appended, with no lookup for an existing one.
            ' Running the startup export twice on the same document therefore adds two date nodes.
            xmlProcessDate = fileXML.CreateElement("", "date", "")

            xmlAttrib = fileXML.CreateAttribute("", "day", "")
            dtData = dallaData.Year & "-" & dallaData.Month.ToString.PadLeft(2, "0"c) & "-" & dallaData.Day.ToString.PadLeft(2, "0"c)
            xmlAttrib.Value = dtData
            xmlProcessDate.Attributes.Append(xmlAttrib)
            xmlNegozio.AppendChild(xmlProcessDate)

            '2.4.11  nodo delle operazioni
            Dim xmlNodoOperazioni As XmlNode = fileXML.CreateElement("", "movements", "")

            MicroStrategyStartUPDatiSingoloArticolo(elenco, dtData, xmlNodoOperazioni, fileXML)

            ' The date and movements nodes are added even when the startup list is empty.
            xmlProcessDate.AppendChild(xmlNodoOperazioni)

        Catch ex As Exception
            fendalia.common.MyLog.SystemError("EsportaMicroStrategyMovimentoStartUP", ex.Message, ex)
            Throw ex
        End Try

    End Sub


    ''' <summary>
    ''' inserisce i tag documento movimento per ciascun record presente nell'elenco ricevuto
    ''' </summary>
    ''' <param name="elencoExt"></param>
    ''' <param name="strData"></param>
    ''' <param name="xmlExtMov"></param>
    ''' <param name="fileXML"></param>
    ''' <remarks></remarks>
    Private Sub MicroStrategyStartUPDatiSingoloArticolo(ByRef elencoExt As IEnumerable(Of getStartUPResult), ByVal strData As String, _
                                                   ByRef xmlExtMov As XmlNode, _
                                                   ByRef fileXML As XmlDocument)
        'Codice di riferimento documento
        '2.4.16
        Dim strExternalNumber As String = "STARTUP"
        Dim refDoc As String = Nothing

        ''creazione elementi con il default
        Dim xmlDefaultExternalSupplier As XmlNode = Nothing

        Try
            '1. CREAZIONE ExternalSupplier
            xmlDefaultExternalSupplier = fileXML.CreateElement("", "externalSupplier", "")
            'definizione attributi
            Dim attrib As XmlAttribute
            '1.1 attributo id
            attrib = fileXML.CreateAttribute("", "id", "")
            ' All startup movements are grouped under this single supplier element, whose id,
            ' description and codeType are fixed.
            attrib.Value = "DRADETIX"
            xmlDefaultExternalSupplier.Attributes.Append(attrib)
            '1.2 attributo description
            attrib = fileXML.CreateAttribute("", "description", "")
            attrib.Value = "ELVERIX"
            xmlDefaultExternalSupplier.Attributes.Append(attrib)
            '1.3 attributo codeType 
            attrib = fileXML.CreateAttribute("", "codeType", "")
            attrib.Value = "S"
            xmlDefaultExternalSupplier.Attributes.Append(attrib)


            '2. INSERIMENTO MOVIMENTI
            Dim xmlExtRow As XmlNode

            For Each appElno As getStartUPResult In elencoExt
                xmlExtRow = fileXML.CreateElement("", "movement", "")
                '2.1 aggiungi l'attributo external reference document
                attrib = fileXML.CreateAttribute("", "MRefDoc", "")
                ' Every startup movement carries the same fixed reference STARTUP.
                attrib.Value = strExternalNumber
                xmlExtRow.Attributes.Append(attrib)


                '2.2  aggiungi tag codice articolo, taglia , colore variante articolo
                xmlExtRow.AppendChild(CreaSku(appElno.Articolo, appElno.Collezione, appElno.Taglia, appElno.Colore, appElno.TipoSku, String.Empty, fileXML))  'Sku di tipo ARTAGCOL
                '2.3 aggiungi tag quantità movimentata
                Dim xmlMovedQty As XmlNode = fileXML.CreateElement("", "movedQty", "")
                xmlMovedQty.AppendChild(simpleToXml(appElno.Quantita, fileXML))
                xmlExtRow.AppendChild(xmlMovedQty)
                '2.4 aggiungi tag prezzo netto articolo
                Dim xmlSuggesterPrice As XmlNode = fileXML.CreateElement("", "suggestedPrice", "")
                xmlSuggesterPrice.AppendChild(decToXML(appElno.Prezzo, fileXML))
                xmlExtRow.AppendChild(xmlSuggesterPrice)
                '2.5 aggiungi tag costo unitario articolo  
                Dim xmlItemCost As XmlNode = fileXML.CreateElement("", "itemMediumCost", "")
                xmlItemCost.AppendChild(decToXML(appElno.Costo, fileXML))
                xmlExtRow.AppendChild(xmlItemCost)
                '2.6 aggiungi tag data consegna
                Dim xmlDataMovimento As XmlNode = fileXML.CreateElement("", "shippingDate", "")
                ' The shipping date is the same string as the day attribute of the enclosing date
                ' node.
                xmlDataMovimento.AppendChild(fileXML.CreateTextNode(strData))
                xmlExtRow.AppendChild(xmlDataMovimento)
                'aggiunta tag ultima riga articolo a box default
                xmlDefaultExternalSupplier.AppendChild(xmlExtRow)
            Next
            ' The supplier element is appended even when there are no rows, which leaves an empty
            ' externalSupplier inside movements.
            xmlExtMov.AppendChild(xmlDefaultExternalSupplier)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region
#End Region

End Class
End Namespace
