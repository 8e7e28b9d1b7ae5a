' Builds the reusable, parameterized DbCommand objects that ScontrinoManager keeps as fields. They
' work on the receipt header table (ScontrinoT), its lines (ScontrinoD), its promotions
' (ScontrinoT_Promo) and the Tirella table. init must run before any of these fields is used,
' because each one stays Nothing until it is assigned there. Every command gets its SQL text and
' an empty parameter list from MyCastDB.NuovoCommand and MyCastDB.NuovoParametro, so values must
' be set on the parameters before each execution. Most statements find a receipt either by its
' server key IDScontrinoTServer or by the pair of store IDNegozio and client number
' IDScontrinoTClient, and many read or write the SyncCS column.
Imports System.Data.Common

Namespace Manager
Partial Public Class ScontrinoManager

    'INIZIO Area dichiarazione comandi di uso interno
    Private cmdLoadSyncCSRighe As DbCommand
    ''' <summary>
    ''' The next three commands write SyncCS on a receipt's lines, promotions and header, all keyed
    ''' by the same IDScontrinoTServer, so one key value can drive all three.
    ''' </summary>
    Private cmdUpdateSyncCSRighe As DbCommand
    Private cmdUpdateSyncCSPromo As DbCommand
    Private cmdUpdateSyncCSTestata As DbCommand
    Private cmdAggiornaStatoT As DbCommand
    Private cmdAggiornaStatoD As DbCommand
    Private cmdDeleteT As DbCommand
    Private cmdDeleteD As DbCommand
    Private cmdLoadIDT As DbCommand
    Private cmdLoadDatiTirella As DbCommand
    Private cmdEsisteScontrinoClient As DbCommand
    Private cmdEsisteScontrino As DbCommand
    Private cmdInserisciPromo As DbCommand
    Private cmdEsistePromoScontrinoClient As DbCommand
    Private cmdEsistePromoScontrino As DbCommand
    Private cmdAggiornaTirella As DbCommand
    Private cmdInserisciTirella As DbCommand
    Private cmdAggiornaSyncCS As DbCommand

    ''' <summary>
    ''' Feeds a batch selection: its query returns at most three server keys per execution.
    ''' </summary>
    Private cmdElencoScontriniDaInviareViaWeb As DbCommand
    'FINE Area dichiarazione comandi di uso interno

    Sub init()

        ' Unlike every other command here, this one gets no SQL text, only its @IDScontrinoTServer
        ' parameter. Its CommandText must be assigned before it is executed.
        cmdLoadSyncCSRighe = MyCastDB.NuovoCommand()
        cmdLoadSyncCSRighe.Parameters.Add(
            MyCastDB.NuovoParametro("@IDScontrinoTServer",
               tipiDati.Intero, 50))

        ' Sets SyncCS on every ScontrinoD row of the receipt, not on a single line, and stamps
        ' UserMod and DataMod.
        cmdUpdateSyncCSRighe = MyCastDB.NuovoCommand("UPDATE ScontrinoD " & _
            "SET SyncCS = @SyncCS, UserMod = @UserMod, DataMod = @DataMod " & _
           "WHERE (IDScontrinoTServer = @IDScontrinoTServer)")
        ' Parameters go in the same order their placeholders appear in the SQL. If the provider
        ' binds by position, as OLE DB does, reordering them would bind values to the wrong
        ' columns. The same ordering holds for every command below.
        cmdUpdateSyncCSRighe.Parameters.Add(
            MyCastDB.NuovoParametro("@SyncCS",
                tipiDati.Testo, 10))
        cmdUpdateSyncCSRighe.Parameters.Add(
           MyCastDB.NuovoParametro("@UserMod",
               tipiDati.Testo, 50))
        cmdUpdateSyncCSRighe.Parameters.Add(
           MyCastDB.NuovoParametro("@DataMod",
              tipiDati.Data, 50))
        cmdUpdateSyncCSRighe.Parameters.Add(
            MyCastDB.NuovoParametro("@IDScontrinoTServer",
                tipiDati.Intero, 50))

        ' Unlike the line and header updates, this promo update touches only SyncCS and writes no
        ' UserMod or DataMod.
        cmdUpdateSyncCSPromo = MyCastDB.NuovoCommand("UPDATE ScontrinoT_Promo " & _
            "SET SyncCS = @SyncCS " & _
           "WHERE (IDScontrinoTServer = @IDScontrinoTServer)")

        cmdUpdateSyncCSPromo.Parameters.Add(
            MyCastDB.NuovoParametro("@SyncCS",
                tipiDati.Testo, 10))
        cmdUpdateSyncCSPromo.Parameters.Add(
            MyCastDB.NuovoParametro("@IDScontrinoTServer",
                tipiDati.Intero, 50))


        ' Header counterpart of the line update above. Running both with the same key keeps header
        ' and lines at the same SyncCS value.
        cmdUpdateSyncCSTestata = MyCastDB.NuovoCommand("UPDATE ScontrinoT " & _
            "SET SyncCS = @SyncCS, UserMod = @UserMod, DataMod = @DataMod " & _
           "WHERE (IDScontrinoTServer = @IDScontrinoTServer)")
        cmdUpdateSyncCSTestata.Parameters.Add(
            MyCastDB.NuovoParametro("@SyncCS",
                tipiDati.Testo, 10))
        cmdUpdateSyncCSTestata.Parameters.Add(
           MyCastDB.NuovoParametro("@UserMod",
               tipiDati.Testo, 50))
        cmdUpdateSyncCSTestata.Parameters.Add(
           MyCastDB.NuovoParametro("@DataMod",
              tipiDati.Data, 50))
        cmdUpdateSyncCSTestata.Parameters.Add(
            MyCastDB.NuovoParametro("@IDScontrinoTServer",
                tipiDati.Intero, 50))

        ' Sets Stato on the header only. cmdAggiornaStatoD does the same on all of the receipt's
        ' lines, so a state change applied to both needs both commands run with the same key.
        cmdAggiornaStatoT = MyCastDB.NuovoCommand("UPDATE ScontrinoT " & _
            "SET Stato = @Stato, UserMod = @UserMod, DataMod = @DataMod " & _
           "WHERE (IDScontrinoTServer = @IDScontrinoTServer)")
        ' Stato is declared as text of at most 5, matching short codes such as the 'EL' value that
        ' cmdLoadIDT filters on.
        cmdAggiornaStatoT.Parameters.Add(
           MyCastDB.NuovoParametro("@Stato",
               tipiDati.Testo, 5))
        cmdAggiornaStatoT.Parameters.Add(
           MyCastDB.NuovoParametro("@UserMod",
               tipiDati.Testo, 50))
        cmdAggiornaStatoT.Parameters.Add(
           MyCastDB.NuovoParametro("@DataMod",
              tipiDati.Data, 50))
        cmdAggiornaStatoT.Parameters.Add(
            MyCastDB.NuovoParametro("@IDScontrinoTServer",
                tipiDati.Intero, 50))

        ' Updates Stato on all ScontrinoD rows sharing the header's server key.
        cmdAggiornaStatoD = MyCastDB.NuovoCommand("UPDATE ScontrinoD " & _
            "SET Stato = @Stato, UserMod = @UserMod, DataMod = @DataMod " & _
           "WHERE (IDScontrinoTServer = @IDScontrinoTServer)")
        cmdAggiornaStatoD.Parameters.Add(
            MyCastDB.NuovoParametro("@Stato",
                tipiDati.Testo, 5))
        cmdAggiornaStatoD.Parameters.Add(
           MyCastDB.NuovoParametro("@UserMod",
               tipiDati.Testo, 50))
        cmdAggiornaStatoD.Parameters.Add(
           MyCastDB.NuovoParametro("@DataMod",
              tipiDati.Data, 50))
        cmdAggiornaStatoD.Parameters.Add(
            MyCastDB.NuovoParametro("@IDScontrinoTServer",
                tipiDati.Intero, 50))

        ' Removes the header row only; its lines are removed by cmdDeleteD. Removing a whole
        ' receipt takes both deletes with the same key.
        cmdDeleteT = MyCastDB.NuovoCommand("DELETE FROM ScontrinoT WHERE (IDScontrinoTServer = @IDScontrinoTServer)")
        cmdDeleteT.Parameters.Add(
            MyCastDB.NuovoParametro("@IDScontrinoTServer",
                tipiDati.Intero, 50))

        ' Deletes every line of the receipt in one statement, whatever the number of lines.
        cmdDeleteD = MyCastDB.NuovoCommand("DELETE FROM ScontrinoD WHERE (IDScontrinoTServer = @IDScontrinoTServer)")
        cmdDeleteD.Parameters.Add(
            MyCastDB.NuovoParametro("@IDScontrinoTServer",
                tipiDati.Intero, 50))

        ' Because of the INNER JOIN, a header with no lines returns no rows, and a header with
        ' several lines returns one row per line. The same IDScontrinoTServer repeats, each time
        ' with that line's SyncCS. Headers whose Stato is 'EL' are skipped.
        cmdLoadIDT = MyCastDB.NuovoCommand("SELECT ScontrinoT.IDScontrinoTServer, " & _
           "ScontrinoD.SyncCS FROM ScontrinoT INNER JOIN ScontrinoD ON " & _
           "ScontrinoT.IDScontrinoTServer = ScontrinoD.IDScontrinoTServer " & _
           "WHERE ScontrinoT.IDScontrinoTClient=@IDScontrinoTClient AND " & _
           "ScontrinoT.IDNegozio=@IDNegozio AND ScontrinoT.Stato<>'EL'")
        ' Client number first, then store, matching the order of the placeholders in the WHERE
        ' clause.
        cmdLoadIDT.Parameters.Add(MyCastDB.NuovoParametro(
            "@IDScontrinoTClient", tipiDati.Intero, 50))
        cmdLoadIDT.Parameters.Add(MyCastDB.NuovoParametro(
            "@IDNegozio", tipiDati.Testo, 10))

        ' Finds the newest matching receipt. TOP 1 combined with ORDER BY IDScontrinoTServer DESC
        ' takes the highest server key. For example, if store '01', client number 7 matches
        ' headers 95 and 120, the result is 120. The NOT LIKE 'SER%' filter is tested per joined
        ' line, so a header qualifies as soon as any one of its lines has a SyncCS not beginning
        ' with SER.
        cmdEsisteScontrino = MyCastDB.NuovoCommand("SELECT TOP 1 ScontrinoT.IDScontrinoTServer, " & _
            "ScontrinoT.IDScontrinoTClient, " & _
            "ScontrinoD.SyncCS FROM  ScontrinoT " & _
           "INNER JOIN ScontrinoD ON ScontrinoT.IDScontrinoTServer = ScontrinoD.IDScontrinoTServer " & _
           "WHERE (ScontrinoT.IDNegozio = @IDNegozio) AND " & _
           "(ScontrinoT.IDScontrinoTClient = @IDScontrinoTClient)  " & _
            "AND (ScontrinoD.SyncCS NOT LIKE 'SER%')  " & _
            "ORDER BY ScontrinoT.IDScontrinoTServer DESC")
        ' Store first, then client number, matching the placeholder order in this WHERE clause,
        ' which is the reverse of cmdLoadIDT.
        cmdEsisteScontrino.Parameters.Add(MyCastDB.NuovoParametro(
            "@IDNegozio", tipiDati.Testo, 10))
        cmdEsisteScontrino.Parameters.Add(MyCastDB.NuovoParametro(
            "@IDScontrinoTClient", tipiDati.Intero, 50))

        ' Same search as cmdEsisteScontrino, but it also returns the header Stato and further
        ' excludes lines whose SyncCS begins with NEW. A receipt whose only lines are marked NEW
        ' is found by cmdEsisteScontrino but not by this command.
        cmdEsisteScontrinoClient = MyCastDB.NuovoCommand("SELECT TOP 1 ScontrinoT.IDScontrinoTServer, " & _
            "ScontrinoT.IDScontrinoTClient, ScontrinoT.Stato, " & _
            "ScontrinoD.SyncCS FROM  ScontrinoT " & _
           "INNER JOIN ScontrinoD ON ScontrinoT.IDScontrinoTServer = ScontrinoD.IDScontrinoTServer  " & _
           "WHERE (ScontrinoT.IDNegozio = @IDNegozio) AND " & _
           "(ScontrinoT.IDScontrinoTClient = @IDScontrinoTClient)  " & _
            "AND (ScontrinoD.SyncCS NOT LIKE 'SER%') AND (ScontrinoD.SyncCS NOT LIKE 'NEW%') " & _
            "ORDER BY ScontrinoT.IDScontrinoTServer DESC")
        cmdEsisteScontrinoClient.Parameters.Add(MyCastDB.NuovoParametro(
            "@IDNegozio", tipiDati.Testo, 10))
        cmdEsisteScontrinoClient.Parameters.Add(MyCastDB.NuovoParametro(
            "@IDScontrinoTClient", tipiDati.Intero, 50))


        ' Promo-side version of cmdEsisteScontrino. It joins ScontrinoT_Promo instead of
        ' ScontrinoD, so a receipt with no promotion rows is never returned, and the SER prefix
        ' test applies to the promo's SyncCS.
        cmdEsistePromoScontrino = MyCastDB.NuovoCommand("SELECT TOP 1 ScontrinoT.IDScontrinoTServer, " & _
            "ScontrinoT.IDScontrinoTClient, ScontrinoT_Promo.SyncCS FROM  ScontrinoT " & _
           "INNER JOIN ScontrinoT_Promo ON ScontrinoT.IDScontrinoTServer = ScontrinoT_Promo.IDScontrinoTServer " & _
           "WHERE (ScontrinoT.IDNegozio = @IDNegozio) AND " & _
           "(ScontrinoT.IDScontrinoTClient = @IDScontrinoTClient)  " & _
            "AND (ScontrinoT_Promo.SyncCS NOT LIKE 'SER%')  " & _
            "ORDER BY ScontrinoT.IDScontrinoTServer DESC")
        cmdEsistePromoScontrino.Parameters.Add(MyCastDB.NuovoParametro(
            "@IDNegozio", tipiDati.Testo, 10))
        cmdEsistePromoScontrino.Parameters.Add(MyCastDB.NuovoParametro(
            "@IDScontrinoTClient", tipiDati.Intero, 50))

        ' Promo-side version of cmdEsisteScontrinoClient: it returns Stato and excludes promo rows
        ' whose SyncCS starts with SER or NEW, keeping the newest server key.
        cmdEsistePromoScontrinoClient = MyCastDB.NuovoCommand("SELECT TOP 1 ScontrinoT.IDScontrinoTServer, " & _
            "ScontrinoT.IDScontrinoTClient, ScontrinoT.Stato, " & _
            "ScontrinoT_Promo.SyncCS FROM  ScontrinoT " & _
           "INNER JOIN ScontrinoT_Promo ON ScontrinoT.IDScontrinoTServer = ScontrinoT_Promo.IDScontrinoTServer " & _
           "WHERE (ScontrinoT.IDNegozio = @IDNegozio) AND " & _
           "(ScontrinoT.IDScontrinoTClient = @IDScontrinoTClient)  " & _
            "AND (ScontrinoT_Promo.SyncCS NOT LIKE 'SER%') AND (ScontrinoT_Promo.SyncCS NOT LIKE 'NEW%') " & _
            "ORDER BY ScontrinoT.IDScontrinoTServer DESC")
        cmdEsistePromoScontrinoClient.Parameters.Add(MyCastDB.NuovoParametro(
            "@IDNegozio", tipiDati.Testo, 10))
        cmdEsistePromoScontrinoClient.Parameters.Add(MyCastDB.NuovoParametro(
            "@IDScontrinoTClient", tipiDati.Intero, 50))

        ' Adds one promotion row linked to an existing header through IDScontrinoTServer. The
        ' statement fills no UserIns or DataIns columns, so the new row carries only the listed
        ' fields.
        cmdInserisciPromo = MyCastDB.NuovoCommand("INSERT INTO ScontrinoT_Promo " & _
            "([IDScontrinoTServer],[Tipo],[Circuito],[Codice],[IDPromo],[Sconto],[Note],[SyncCS])" & _
            " VALUES (@IDScontrinoTServer,@Tipo,@Circuito,@Codice,@IDPromo,@Sconto,@Note,@SyncCS)")
        ' Parameters follow the column and VALUES order exactly: server key, type, circuit, code,
        ' promo id, discount, notes and SyncCS.
        cmdInserisciPromo.Parameters.Add(MyCastDB.NuovoParametro(
            "@IDScontrinoTServer", tipiDati.Intero, 50))
        cmdInserisciPromo.Parameters.Add(MyCastDB.NuovoParametro(
            "@Tipo", tipiDati.Testo, 20))
        cmdInserisciPromo.Parameters.Add(MyCastDB.NuovoParametro(
            "@Circuito", tipiDati.Testo, 20))
        cmdInserisciPromo.Parameters.Add(MyCastDB.NuovoParametro(
            "@Codice", tipiDati.Testo, 50))
        cmdInserisciPromo.Parameters.Add(MyCastDB.NuovoParametro(
            "@IDPromo", tipiDati.Intero, 50))
        cmdInserisciPromo.Parameters.Add(MyCastDB.NuovoParametro(
            "@Sconto", tipiDati.Decimale, 50))
        cmdInserisciPromo.Parameters.Add(MyCastDB.NuovoParametro(
            "@Note", tipiDati.Testo, 250))
        cmdInserisciPromo.Parameters.Add(MyCastDB.NuovoParametro(
            "@SyncCS", tipiDati.Testo, 10))

        ' Reads the confirmed amounts, user and notes for one store on one date. The match on
        ' [Data] is an equality test, so the value supplied must equal the stored one exactly. If
        ' the column holds a time part, a date at midnight will not find a row saved with a later
        ' time.
        cmdLoadDatiTirella = MyCastDB.NuovoCommand("SELECT [ConfermatoCONT],[ConfermatoPOS]," & _
               "[ConfermatoCARTA],[ConfermatoASSEGNI],[ConfermatoALTRO],[Utente],[Note]" & _
               " FROM Tirella WHERE (([Data] = @Data) AND (IDNegozio = @IDNegozio))")
        cmdLoadDatiTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@Data", tipiDati.Data, 50))
        cmdLoadDatiTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@IDNegozio", tipiDati.Testo, 10))


        ' IDTirella is supplied as a parameter rather than generated by the statement, so the key
        ' must be chosen before the insert. Both the Totale and Confermato amounts are stored,
        ' along with full insert and modify audit fields.
        cmdInserisciTirella = MyCastDB.NuovoCommand("INSERT INTO Tirella " & _
            "([IDTirella],[IDNegozio],[Data],[TotaleCONT],[TotalePOS],[TotaleCARTA]," & _
            "[TotaleASSEGNI],[TotaleALTRO],[ConfermatoCONT],[ConfermatoPOS]," & _
            "[ConfermatoCARTA],[ConfermatoASSEGNI],[ConfermatoALTRO],[Utente]," & _
            "[Note],[SyncCS],[UserIns],[DataIns],[UserMod],[DataMod])" & _
            " VALUES (@IDTirella ," & _
            "@IDNegozio,@Data,@TotaleCONT,@TotalePOS,@TotaleCARTA,@TotaleASSEGNI," & _
            "@TotaleALTRO,@ConfermatoCONT,@ConfermatoPOS,@ConfermatoCARTA,@ConfermatoASSEGNI," & _
            "@ConfermatoALTRO,@Utente,@Note,@SyncCS,@UserIns,@DataIns,@UserMod,@DataMod)")

        ' Parameter order mirrors the VALUES list: key, store, date, five Totale amounts, five
        ' Confermato amounts, then user, notes, SyncCS and the four audit fields.
        cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@IDTirella", tipiDati.Intero, 50))
        cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@IDNegozio", tipiDati.Testo, 10))
        cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@Data", tipiDati.Data, 50))
        ' The five amount categories, CONT, POS, CARTA, ASSEGNI and ALTRO, appear in the same
        ' order for the Totale and the Confermato groups.
        cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@TotaleCONT", tipiDati.Decimale, 50))
        cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@TotalePOS", tipiDati.Decimale, 50))
        cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@TotaleCARTA", tipiDati.Decimale, 50))
        cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@TotaleASSEGNI", tipiDati.Decimale, 50))
        cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@TotaleALTRO", tipiDati.Decimale, 50))
        cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@ConfermatoCONT", tipiDati.Decimale, 50))
        cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@ConfermatoPOS", tipiDati.Decimale, 50))
        cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@ConfermatoCARTA", tipiDati.Decimale, 50))
        cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@ConfermatoASSEGNI", tipiDati.Decimale, 50))
        cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@ConfermatoALTRO", tipiDati.Decimale, 50))
        cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@Utente", tipiDati.Testo, 50))
        cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@Note", tipiDati.Testo, 255))
        cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@SyncCS", tipiDati.Testo, 10))
        cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@UserIns", tipiDati.Testo, 50))
        cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@DataIns", tipiDati.Data, 50))
        cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@UserMod", tipiDati.Testo, 50))
        cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@DataMod", tipiDati.Data, 50))

        ' Rewrites every data column of one Tirella row, chosen by IDTirella and IDNegozio,
        ' including [Data] itself, so the update can move a row to another date. UserIns and
        ' DataIns are left as they were.
        cmdAggiornaTirella = MyCastDB.NuovoCommand("UPDATE Tirella SET " & _
            "[Data] = @Data, " & _
            "[TotaleCONT]=@TotaleCONT,[TotalePOS]=@TotalePOS,[TotaleCARTA]=@TotaleCARTA," & _
            "[TotaleASSEGNI]=@TotaleASSEGNI,[TotaleALTRO]=@TotaleALTRO,[ConfermatoCONT]=@ConfermatoCONT," & _
            "[ConfermatoPOS]=@ConfermatoPOS,[ConfermatoCARTA]=@ConfermatoCARTA,[ConfermatoASSEGNI]=@ConfermatoASSEGNI," & _
            "[ConfermatoALTRO]=@ConfermatoALTRO,[Utente]=@Utente,[Note]=@Note," & _
            "[SyncCS]=@SyncCS,UserMod = @UserMod, " & _
            "DataMod = @DataMod" & _
            " WHERE ((IDTirella = @IDTirella) AND (IDNegozio = @IDNegozio))")
        ' The SET columns come first and the two key parameters last, matching where their
        ' placeholders appear in the statement.
        cmdAggiornaTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@Data", tipiDati.Data, 50))
        cmdAggiornaTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@TotaleCONT", tipiDati.Decimale, 50))
        cmdAggiornaTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@TotalePOS", tipiDati.Decimale, 50))
        cmdAggiornaTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@TotaleCARTA", tipiDati.Decimale, 50))
        cmdAggiornaTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@TotaleASSEGNI", tipiDati.Decimale, 50))
        cmdAggiornaTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@TotaleALTRO", tipiDati.Decimale, 50))
        cmdAggiornaTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@ConfermatoCONT", tipiDati.Decimale, 50))
        cmdAggiornaTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@ConfermatoPOS", tipiDati.Decimale, 50))
        cmdAggiornaTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@ConfermatoCARTA", tipiDati.Decimale, 50))
        cmdAggiornaTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@ConfermatoASSEGNI", tipiDati.Decimale, 50))
        cmdAggiornaTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@ConfermatoALTRO", tipiDati.Decimale, 50))
        cmdAggiornaTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@Utente", tipiDati.Testo, 50))
        cmdAggiornaTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@Note", tipiDati.Testo, 255))
        cmdAggiornaTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@SyncCS", tipiDati.Testo, 10))

        cmdAggiornaTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@UserMod", tipiDati.Testo, 50))
        cmdAggiornaTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@DataMod", tipiDati.Data, 50))
        ' The key parameters are added after all the SET values because @IDTirella and @IDNegozio
        ' appear only in the WHERE clause at the end of the SQL.
        cmdAggiornaTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@IDTirella", tipiDati.Intero, 50))

        cmdAggiornaTirella.Parameters.Add(MyCastDB.NuovoParametro(
            "@IDNegozio", tipiDati.Testo, 10))

        ' Lighter update that changes only SyncCS and the modify audit fields of one Tirella row,
        ' leaving every amount untouched.
        cmdAggiornaSyncCS = MyCastDB.NuovoCommand("UPDATE Tirella SET " & _
            "[SyncCS]=@SyncCS, UserMod = @UserMod, " & _
            "DataMod = @DataMod" & _
            " WHERE (IDTirella = @IDTirella) AND (IDNegozio = @IDNegozio)")
        ' Order: SyncCS, UserMod, DataMod, then the two key values, as in the statement text.
        cmdAggiornaSyncCS.Parameters.Add(MyCastDB.NuovoParametro(
            "@SyncCS", tipiDati.Testo, 10))
        cmdAggiornaSyncCS.Parameters.Add(MyCastDB.NuovoParametro(
            "@UserMod", tipiDati.Testo, 50))
        cmdAggiornaSyncCS.Parameters.Add(MyCastDB.NuovoParametro(
            "@DataMod", tipiDati.Data, 50))
        cmdAggiornaSyncCS.Parameters.Add(MyCastDB.NuovoParametro(
            "@IDTirella", tipiDati.Intero, 50))
        cmdAggiornaSyncCS.Parameters.Add(MyCastDB.NuovoParametro(
            "@IDNegozio", tipiDati.Testo, 10))

        ' Returns up to three header keys for one store, inserted at or before @DataMassima (the
        ' comparison is inclusive), whose SyncCS equals either of the two values passed in. With
        ' no ORDER BY, the database decides which three qualifying rows come back. Repeated runs
        ' return further rows only if the selected ones stop matching, for example after their
        ' SyncCS changes.
        cmdElencoScontriniDaInviareViaWeb = MyCastDB.NuovoCommand("Select TOP 3 IDScontrinoTServer " & _
            "from ScontrinoT WHERE DataIns<=@DataMassima and " & _
            "(IDNegozio = @IDNegozio) AND " & _
            "(SyncCS=@SyncAttivo OR SyncCS=@SyncEliminato)")
        cmdElencoScontriniDaInviareViaWeb.Parameters.Add(MyCastDB.NuovoParametro(
            "@DataMassima", tipiDati.Data, 50))
        cmdElencoScontriniDaInviareViaWeb.Parameters.Add(MyCastDB.NuovoParametro(
            "@IDNegozio", tipiDati.Testo, 10))
        ' @SyncAttivo and @SyncEliminato are compared for exact equality, not by prefix as in the
        ' exist queries above.
        cmdElencoScontriniDaInviareViaWeb.Parameters.Add(MyCastDB.NuovoParametro(
            "@SyncAttivo", tipiDati.Testo, 10))
        cmdElencoScontriniDaInviareViaWeb.Parameters.Add(MyCastDB.NuovoParametro(
            "@SyncEliminato", tipiDati.Testo, 10))

    End Sub

End Class
End Namespace
