' Shared helpers for fiscal receipts: they read and write the receipt header table ScontrinoT and
' its line table ScontrinoD, and they build and split fiscal-number strings such as "sf.125". Each
' database method builds a parameterized command, opens its own connection from
' SQLDatabase.getNewOpenConnection inside a Using block, and logs failures through MyLog.
' UltimoScontrinoFiscale rethrows its errors; the other database methods swallow them and return a
' default. The TipoPagamento column links the parts: impostaNumeroScontrinoCassa writes the "sf."
' prefix there, and getIDScontrinoDaNumeroCassa matches it against the string from
' OrigineNumeroFiscale2String. settaNumeroFiscale relies on UltimoScontrinoFiscale to pick the
' next number for a shop, till and day.
Imports DorvoRio.fendalia.common
Imports System.Data.Common
Imports System.Transactions
Imports System.Xml.Serialization
Imports System.ServiceModel
Imports Janus.Windows.GridEX
Imports System.Security.Cryptography

Namespace Manager
Partial Public Class ScontrinoManager

#Region "Verifica Scontrini"
    ''' <summary>
    ''' Stores the number printed by the till on receipt idSc and marks its TipoPagamento as "sf.",
    ''' the prefix used for till numbers. If no row matches, the update changes nothing and nothing
    ''' is reported.
    ''' </summary>
    Public Shared Sub impostaNumeroScontrinoCassa(idSc As Integer, numeroSc As Integer)
        ' With Modalita "SERVER" only the number and prefix change. Otherwise the row also gets a
        ' fresh DataMod and SyncCS "NEW".
        If CFGManager.Modalita = "SERVER" Then
            ' "sf." is the value OrigineNumeroFiscale2String returns for CASSA, so
            ' getIDScontrinoDaNumeroCassa can find this row again with that origin.
            Dim cmdUpdate As DbCommand = MyCastDB.NuovoCommand("UPDATE ScontrinoT SET NumeroScontrinoCassa = @NumeroScCassa, TipoPagamento = 'sf.' WHERE IDScontrinoTServer=@ID")
            cmdUpdate.Parameters.Add(MyCastDB.NuovoParametro("@NumeroScCassa", MyCastDB.tipiDati.Intero, 50))
            cmdUpdate.Parameters.Add(MyCastDB.NuovoParametro("@ID", MyCastDB.tipiDati.Intero, 50))

            ' Errors are only logged, so the caller cannot tell whether the number was saved.
            Try
                Using connection As DbConnection = SQLDatabase.getNewOpenConnection
                    cmdUpdate.Connection = connection
                    cmdUpdate.Parameters("@NumeroScCassa").Value = numeroSc
                    cmdUpdate.Parameters("@ID").Value = idSc
                    cmdUpdate.ExecuteNonQuery()
                End Using
            Catch ex As Exception
                MyLog.SystemError("Scontrino", "Errore in impostazione n. fiscale da cassa per scontrino " & idSc, ex)
            End Try
        Else
            ' Same update as the server branch, plus the DataMod and SyncCS columns; the extra
            ' parameters must be added before their values are set inside the Using block.
            Dim cmdUpdate As DbCommand = MyCastDB.NuovoCommand("UPDATE ScontrinoT SET NumeroScontrinoCassa = @NumeroScCassa, TipoPagamento = 'sf.', DataMod=@DataMod, SyncCS=@SyncCS  WHERE IDScontrinoTServer=@ID")
            cmdUpdate.Parameters.Add(MyCastDB.NuovoParametro("@NumeroScCassa", MyCastDB.tipiDati.Intero, 50))
            cmdUpdate.Parameters.Add(MyCastDB.NuovoParametro("@DataMod", MyCastDB.tipiDati.Data, 50))
            cmdUpdate.Parameters.Add(MyCastDB.NuovoParametro("@SyncCS", MyCastDB.tipiDati.Testo, 10))

            cmdUpdate.Parameters.Add(MyCastDB.NuovoParametro("@ID", MyCastDB.tipiDati.Intero, 50))

            Try
                Using connection As DbConnection = SQLDatabase.getNewOpenConnection
                    cmdUpdate.Connection = connection
                    cmdUpdate.Parameters("@NumeroScCassa").Value = numeroSc
                    cmdUpdate.Parameters("@ID").Value = idSc
                    cmdUpdate.Parameters("@DataMod").Value = Now()
                    cmdUpdate.Parameters("@SyncCS").Value = "NEW"

                    cmdUpdate.ExecuteNonQuery()
                End Using
            Catch ex As Exception
                MyLog.SystemError("Scontrino", "Errore in impostazione n. fiscale da cassa per scontrino " & idSc, ex)
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Returns the Totale column of one receipt header.
    ''' </summary>
    Public Shared Function getImportoScontrino(ByVal IDScontrinoTServer As Long) As Decimal
        ' Stays the result when no row exists (ExecuteScalar gives Nothing) or when the query
        ' fails and the error is logged.
        getImportoScontrino = 0

        Dim getImportoTotale As DbCommand = MyCastDB.NuovoCommand("SELECT Totale  FROM ScontrinoT WHERE IDScontrinoTServer=@IDScontrinoTServer")

        getImportoTotale.Parameters.Add(MyCastDB.NuovoParametro("@IDScontrinoTServer", MyCastDB.tipiDati.Intero, 50))

        Try
            Using connection As DbConnection = SQLDatabase.getNewOpenConnection

                getImportoTotale.Connection = connection

                getImportoTotale.Parameters("@IDScontrinoTServer").Value = IDScontrinoTServer

                Dim o As Object = getImportoTotale.ExecuteScalar

                If Not o Is Nothing Then
                    Dim numeroFiscale As Decimal = CDec(o)

                    Return numeroFiscale
                End If
            End Using
        Catch ex As Exception
            MyLog.SystemError("Scontrino", "Errore in recupero Importo Totale da IDScontrinoTServer", ex)
        End Try

    End Function

    ''' <summary>
    ''' Sums the line amounts of one receipt, counting only articles listed in the promotion list
    ''' tied to Prom.
    ''' </summary>
    Public Shared Function getImportoScontrinoFidelity(ByVal IDScontrinoTServer As Long, ByRef Prom As PromozioniManager.Promozione) As Decimal
        getImportoScontrinoFidelity = 0

        ' Lines are matched to ArticoliPromoD on Articolo, Taglia and Colore. ArticoliPromoT is
        ' matched to the promotion through Codice equal to Promozione.Descrizione, then filtered
        ' on IDPromo.
        Dim getImportoTotale As DbCommand = MyCastDB.NuovoCommand(" SELECT sum(ScontrinoD.Importo)  FROM ScontrinoD INNER JOIN  ScontrinoT ON ScontrinoD.IDScontrinoTServer = ScontrinoT.IDScontrinoTServer INNER JOIN  Articolo ON ScontrinoD.IDArticolo = Articolo.IDArticolo INNER JOIN  ArticoliPromoT INNER JOIN  Promozione ON ArticoliPromoT.Codice = Promozione.Descrizione INNER JOIN  ArticoliPromoD ON ArticoliPromoT.ID = ArticoliPromoD.IDT ON Articolo.Articolo = ArticoliPromoD.Articolo AND Articolo.Taglia = ArticoliPromoD.Taglia AND Articolo.Colore = ArticoliPromoD.Colore  WHERE (Promozione.IDPromo = @IDPromo) and ScontrinoT.IDScontrinoTServer=@IDScontrinoTServer")

        getImportoTotale.Parameters.Add(MyCastDB.NuovoParametro("@IDPromo", MyCastDB.tipiDati.Intero, 50))

        getImportoTotale.Parameters.Add(MyCastDB.NuovoParametro("@IDScontrinoTServer", MyCastDB.tipiDati.Intero, 50))

        Try
            Using connection As DbConnection = SQLDatabase.getNewOpenConnection

                getImportoTotale.Connection = connection

                ' Only Prom.ID is read. If Prom is Nothing, the exception raised here is caught
                ' and logged, and the result stays 0.
                getImportoTotale.Parameters("@IDPromo").Value = Prom.ID
                getImportoTotale.Parameters("@IDScontrinoTServer").Value = IDScontrinoTServer

                Dim o As Object = getImportoTotale.ExecuteScalar

                If Not o Is Nothing Then
                    Dim totale As Decimal = CDec(o)

                    Return totale
                End If
            End Using
        Catch ex As Exception
            MyLog.SystemError("Scontrino", "Errore in recupero Importo Totale da IDScontrinoTServer", ex)
        End Try

    End Function

    ''' <summary>
    ''' Recupera il numero scontrino da una data cassa
    ''' </summary>
    ''' <param name="negozio">ID negozio</param>
    ''' <param name="data">Data dello scontrino</param>
    ''' <param name="cassa">Cassa usata</param>
    ''' <param name="numeroSc">Numero scontrino (originale)</param>
    ''' <param name="origine">Origine logica del numero fiscale</param>
    Public Shared Function getIDScontrinoDaNumeroCassa(ByVal negozio As String, ByVal data As Date, ByVal cassa As Integer, ByVal numeroSc As Integer, ByVal origine As OrigineNumeroFiscale) As Integer
        ' Finds the server ID of a receipt from shop, till, number printed by the till, origin
        ' prefix and calendar day.
        Dim getID As DbCommand = MyCastDB.NuovoCommand("SELECT IDScontrinoTServer FROM ScontrinoT WHERE IDNegozio=@Negozio AND NumeroCassa=@Cassa AND NumeroScontrinoCassa = @NumeroScCassa AND TipoPagamento = @Origine AND Data>=@DataDa AND Data<=@DataA ")
        getID.Parameters.Add(MyCastDB.NuovoParametro("@Negozio", MyCastDB.tipiDati.Testo, 10))
        getID.Parameters.Add(MyCastDB.NuovoParametro("@Cassa", MyCastDB.tipiDati.Intero, 50))
        getID.Parameters.Add(MyCastDB.NuovoParametro("@NumeroScCassa", MyCastDB.tipiDati.Intero, 50))
        getID.Parameters.Add(MyCastDB.NuovoParametro("@Origine", MyCastDB.tipiDati.Testo, 20))
        getID.Parameters.Add(MyCastDB.NuovoParametro("@DataDa", MyCastDB.tipiDati.Data, 50))
        getID.Parameters.Add(MyCastDB.NuovoParametro("@DataA", MyCastDB.tipiDati.Data, 50))
        Dim DataDa As Date = data.Date
        ' A call at 14:30 on some day searches from 00:00:00 to 23:59:59 of that same day,
        ' whatever the time part of data.
        Dim DataA As Date = data.Date.AddDays(1).AddSeconds(-1)

        Try
            Using connection As DbConnection = SQLDatabase.getNewOpenConnection
                getID.Connection = connection
                getID.Parameters("@Negozio").Value = negozio
                getID.Parameters("@Cassa").Value = cassa
                getID.Parameters("@NumeroScCassa").Value = numeroSc
                ' The enum is turned into its prefix, such as "sf.", because TipoPagamento stores
                ' the prefix string.
                getID.Parameters("@Origine").Value = OrigineNumeroFiscale2String(origine)
                getID.Parameters("@DataDa").Value = DataDa
                getID.Parameters("@DataA").Value = DataA

                'Recupera numeri da Database
                Dim o As Object = getID.ExecuteScalar
                ' ExecuteScalar returns the first matching row, if any. The result is -1 when
                ' nothing matches and 0 when the query fails, because the function then ends
                ' without a Return.
                If Not o Is Nothing Then
                    Dim numeroFiscale As Integer = CInt(o)

                    Return numeroFiscale
                Else
                    Return -1
                End If
            End Using
        Catch ex As Exception
            MyLog.SystemError("Scontrino", "Errore in recupero ID da n. fiscale", ex)
        End Try

    End Function

    ''' <summary>
    ''' Ritorna l'ultimo scontrino fiscale emesso dalla cassa indicata del negozio indicato nella data indicata.
    ''' </summary>
    Public Shared Function UltimoScontrinoFiscale(ByVal IDNegozio As String, ByVal Cassa As Integer, ByVal Data As Date) As Integer
        ' MAX covers numbers of every origin, since TipoPagamento is not filtered, so numbers from
        ' the program and from the till share one sequence per shop, till and day.
        Dim cmd As DbCommand = MyCastDB.NuovoCommand("SELECT MAX(NumeroScontrinoCassa) FROM ScontrinoT WHERE IDNegozio=@IDNegozio AND NumeroCassa=@NumeroCassa and Data>=@DataDa and Data<@DataA ")
        cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
        cmd.Parameters.Add(MyCastDB.NuovoParametro("@NumeroCassa", MyCastDB.tipiDati.Intero, 50))
        cmd.Parameters.Add(MyCastDB.NuovoParametro("@DataDa", MyCastDB.tipiDati.Data, 50))
        cmd.Parameters.Add(MyCastDB.NuovoParametro("@DataA", MyCastDB.tipiDati.Data, 50))
        Dim DataDa As Date = Data.Date
        ' This window ends just before midnight of the following day, which is excluded, unlike
        ' the 23:59:59 bound in getIDScontrinoDaNumeroCassa.
        Dim DataA As Date = Data.Date.AddDays(1)
        ' Stays 0 when the day has no receipts, so settaNumeroFiscale then assigns 1.
        Dim numeroUltimoScontrino As Integer = 0

        Dim rs As DbDataReader = Nothing
        Try
            Using connection As DbConnection = SQLDatabase.getNewOpenConnection
                cmd.Connection = connection
                cmd.Parameters("@IDNegozio").Value = IDNegozio
                cmd.Parameters("@NumeroCassa").Value = Cassa
                cmd.Parameters("@DataDa").Value = DataDa
                cmd.Parameters("@DataA").Value = DataA
                rs = cmd.ExecuteReader
                If rs.Read Then
                    ' MAX over no rows yields one row holding NULL, which the reader returns as
                    ' DBNull.Value.
                    If Not rs(0) Is DBNull.Value Then
                        numeroUltimoScontrino = CInt(rs(0))
                    End If
                End If
                rs.Close()
            End Using

            Return numeroUltimoScontrino
        Catch ex As Exception
            MyLog.SystemError("Scontrino", "Errore in recupero dati ultimo Scontrino negozio " & IDNegozio, ex)
            ' Unlike the other lookups, the error is passed on wrapped, so settaNumeroFiscale
            ' fails instead of assigning a number.
            Throw New Exception("Errore in recupero dati ultimo Scontrino negozio " & IDNegozio, ex)
        Finally
            ' Runs after the Return too, and closes the reader if an exception left it open.
            If Not rs Is Nothing Then
                If Not rs.IsClosed Then
                    rs.Close()
                End If
                rs = Nothing
            End If
        End Try
    End Function

#End Region


    ''' <summary>
    ''' Prefisso che nel numero fiscale indica da dove viene il numero: "sf." dalla cassa fiscale,
    ''' "pc." assegnato dal programma, "csv." importato da file.
    ''' </summary>
    Public Shared Function OrigineNumeroFiscale2String(ByVal origine As OrigineNumeroFiscale) As String
        ' CASSA, and any value other than PC and CSV, maps to "sf.".
        Select Case origine
            Case OrigineNumeroFiscale.PC : Return "pc."
            Case OrigineNumeroFiscale.CSV : Return "csv."
            Case Else : Return "sf."
        End Select
    End Function

    ''' <summary>Numero fiscale come si mostra: prefisso d'origine seguito dal numero, es. "sf.125".</summary>
    Public Shared Function getNumeroFiscaleFormattato(ByVal numero As Integer, ByVal origine As OrigineNumeroFiscale) As String
        Return OrigineNumeroFiscale2String(origine) & numero.ToString
    End Function

    ''' <summary>Prefisso d'origine di un numero fiscale formattato (la parte prima delle cifre finali).</summary>
    Public Shared Function getOrigineNumeroFiscale(ByVal numeroFiscale As String) As String
        ' Nothing gives an empty prefix; an all-digit string also gives "", because the loop
        ' consumes it completely.
        If numeroFiscale Is Nothing Then Return ""
        Dim i As Integer = numeroFiscale.Length
        ' Walks back over trailing digits: for "sf.125", i goes from 6 to 3 and stops at the dot,
        ' so Substring(0, 3) returns "sf.".
        While i > 0 AndAlso Char.IsDigit(numeroFiscale(i - 1))
            i -= 1
        End While
        Return numeroFiscale.Substring(0, i)
    End Function

    ''' <summary>Numero di un numero fiscale formattato (le cifre finali); 0 se non ce ne sono.</summary>
    Public Shared Function getSoloNumeroDaNumeroFiscale(ByVal numeroFiscale As String) As Integer
        If numeroFiscale Is Nothing Then Return 0
        ' Drops the prefix found by getOrigineNumeroFiscale and keeps the trailing digits:
        ' "sf.125" gives "125".
        Dim cifre As String = numeroFiscale.Substring(getOrigineNumeroFiscale(numeroFiscale).Length)
        If cifre = "" Then Return 0
        ' A digit run too large for an Integer makes CInt throw an overflow exception, which
        ' reaches the caller.
        Return CInt(cifre)
    End Function

    ''' <summary>
    ''' Dopo la stampa in cassa: se la cassa ha dato un numero lo scontrino lo tiene con origine
    ''' CASSA, altrimenti prende il numero successivo all'ultimo della cassa nel giorno, con origine PC.
    ''' </summary>
    Public Shared Sub settaNumeroFiscale(ByVal sc As Scontrino)
        ' A positive number means the till supplied one, so only the origin is set to the CASSA
        ' prefix.
        If sc.NumeroScFiscale > 0 Then
            sc.OrigineNumFiscale = OrigineNumeroFiscale2String(OrigineNumeroFiscale.CASSA)
        Else
            ' If the day's highest number for this shop and till is 41, the receipt gets 42 with
            ' prefix "pc."; errors from UltimoScontrinoFiscale leave sc unchanged and reach the
            ' caller.
            sc.NumeroScFiscale = UltimoScontrinoFiscale(sc.IDNegozio, sc.NumeroCassa, sc.Data) + 1
            sc.OrigineNumFiscale = OrigineNumeroFiscale2String(OrigineNumeroFiscale.PC)
        End If
    End Sub

End Class
End Namespace
