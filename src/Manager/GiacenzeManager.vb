Imports DorvoRio.fendalia.common
Imports System.Data.Common
Imports System.Transactions

Namespace Manager

    ''' <summary>
    ''' Giacenze per articolo e negozio (tabella Giacenza). GiacenzaTotale è la somma di
    ''' Quantita * Peso dei movimenti (tabella Movimento) dell'articolo nel negozio.
    ''' </summary>
    Public Class GiacenzeManager

        Private Const strChiave_log As String = "GiacenzeManager"

        ''' <summary>
        ''' Bolla (IDTrasferimentoTServer) i cui movimenti la giacenza letta non comprende: la bolla riaperta
        ''' dall'archivio, che salvata ha già mosso la giacenza e salvata di nuovo sostituisce quei movimenti.
        ''' </summary>
        Public BollaEsclusa As Integer

        ''' <summary>
        ''' Data che comprende tutti i movimenti (l'ultimo giorno di un datetime SQL).
        ''' </summary>
        Private Shared ReadOnly FineMovimenti As New Date(9999, 12, 31)

        ''' <summary>
        ''' Somma dei movimenti per negozio e articolo fino a @AllaData.
        ''' </summary>
        Private Const strTotaliMovimenti As String = "(SELECT IDNegozio, IDArticolo, SUM(Quantita * Peso) AS Totale FROM Movimento " & _
                                                     "WHERE IDNegozio LIKE @IDNegozio AND Data <= @AllaData GROUP BY IDNegozio, IDArticolo) AS Mov"

        ''' <summary>
        ''' Ricalcola la giacenza totale di tutti i negozi.
        ''' </summary>
        Public Sub RicalcoloTotaleGiacenze()
            RicalcoloTotaleGiacenze("%")
        End Sub

        ''' <summary>
        ''' Ricalcola la giacenza totale del negozio ("%" per tutti) da tutti i movimenti.
        ''' </summary>
        Public Sub RicalcoloTotaleGiacenze(ByVal IDNegozio As String)
            RicalcoloTotaleGiacenze(IDNegozio, FineMovimenti, "Giacenza", True)
        End Sub

        ''' <summary>
        ''' Ricalcola GiacenzaTotale delle righe di tabella (Giacenza o una sua copia) del negozio
        ''' dai movimenti fino ad allaData. Cambia solo le righe il cui totale è diverso; con
        ''' aggiornaData vi scrive anche DataAggTotaleGiacenza, che l'esportazione ai negozi usa
        ''' per mandare le giacenze variate.
        ''' </summary>
        Public Sub RicalcoloTotaleGiacenze(ByVal IDNegozio As String, ByVal allaData As Date, ByVal tabella As String, ByVal aggiornaData As Boolean)
            Using scope As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
                Try
                    Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                        Dim comm As DbCommand = MyCastDB.NuovoCommand("UPDATE " & tabella & " SET GiacenzaTotale = ISNULL(Mov.Totale, 0)" & _
                            If(aggiornaData, ", DataAggTotaleGiacenza = @Ora", "") & _
                            " FROM " & tabella & " LEFT OUTER JOIN " & strTotaliMovimenti & _
                            " ON Mov.IDNegozio = " & tabella & ".IDNegozio AND Mov.IDArticolo = " & tabella & ".IDArticolo" & _
                            " WHERE " & tabella & ".IDNegozio LIKE @IDNegozio AND ISNULL(" & tabella & ".GiacenzaTotale, 0) <> ISNULL(Mov.Totale, 0)", conn)
                        aggiungiParametri(comm, IDNegozio, allaData)
                        AggiungiParametro(comm, "@Ora", tipiDati.Data, 50, Now)
                        comm.CommandTimeout = 0
                        comm.ExecuteNonQuery()
                    End Using
                    scope.Complete()
                Catch ex As Exception
                    MyLog.SystemError(strChiave_log, "Errore nel ricalcolo delle giacenze del negozio " & IDNegozio, ex)
                    Throw New Exception("Errore nel ricalcolo delle giacenze del negozio " & IDNegozio, ex)
                End Try
            End Using
        End Sub

        ''' <summary>
        ''' True se ogni giacenza totale del negozio è uguale alla somma dei suoi movimenti.
        ''' </summary>
        Public Function VerificaGiacenzaCorretta(ByVal IDNegozio As String) As Boolean
            Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                Dim comm As DbCommand = MyCastDB.NuovoCommand("SELECT COUNT(*) FROM Giacenza LEFT OUTER JOIN " & strTotaliMovimenti & _
                    " ON Mov.IDNegozio = Giacenza.IDNegozio AND Mov.IDArticolo = Giacenza.IDArticolo" & _
                    " WHERE Giacenza.IDNegozio LIKE @IDNegozio AND ISNULL(Giacenza.GiacenzaTotale, 0) <> ISNULL(Mov.Totale, 0)", conn)
                aggiungiParametri(comm, IDNegozio, FineMovimenti)
                Return CInt(comm.ExecuteScalar()) = 0
            End Using
        End Function

        Private Shared Sub aggiungiParametri(ByVal comm As DbCommand, ByVal IDNegozio As String, ByVal allaData As Date)
            AggiungiParametro(comm, "@IDNegozio", tipiDati.Testo, 10, IDNegozio)
            AggiungiParametro(comm, "@AllaData", tipiDati.Data, 50, allaData)
        End Sub

        ''' <summary>
        ''' Giacenza dell'articolo (IDArticolo) nel negozio; 0 se non ha giacenza.
        ''' </summary>
        Public Function RilevaGiacenzaArticolo(ByVal IDArticolo As String, ByVal IDNegozio As String) As Decimal
            Return leggiGiacenza("Giacenza.IDArticolo = @IDArticolo", IDNegozio, IDArticolo, Nothing, Nothing, Nothing)
        End Function

        ''' <summary>
        ''' Giacenza di articolo, taglia e colore nel negozio, sommata su tutte le stagioni.
        ''' </summary>
        Public Function RilevaGiacenzaArticolo(ByVal Articolo As String, ByVal Taglia As String, ByVal Colore As String, ByVal IDNegozio As String) As Decimal
            Return leggiGiacenza("Articolo.Articolo = @Articolo AND Articolo.Taglia = @Taglia AND Articolo.Colore = @Colore", IDNegozio, Articolo, Taglia, Colore, Nothing)
        End Function

        ''' <summary>
        ''' Giacenza di articolo, taglia, colore e stagione (A/P) nel negozio.
        ''' </summary>
        Public Function RilevaGiacenzaArticolo(ByVal Articolo As String, ByVal Taglia As String, ByVal Colore As String, ByVal Stagione As String, ByVal IDNegozio As String) As Decimal
            Return leggiGiacenza("Articolo.Articolo = @Articolo AND Articolo.Taglia = @Taglia AND Articolo.Colore = @Colore AND Articolo.Stagione = @Stagione", IDNegozio, Articolo, Taglia, Colore, Stagione)
        End Function

        Private Function leggiGiacenza(ByVal condizione As String, ByVal IDNegozio As String, ByVal Articolo As String, ByVal Taglia As String, ByVal Colore As String, ByVal Stagione As String) As Decimal
            Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                Dim comm As DbCommand = MyCastDB.NuovoCommand("SELECT ISNULL(SUM(Giacenza.GiacenzaTotale), 0) FROM Giacenza INNER JOIN Articolo ON Giacenza.IDArticolo = Articolo.IDArticolo " & _
                                                              "WHERE Giacenza.IDNegozio = @IDNegozio AND " & condizione, conn)
                AggiungiParametro(comm, "@IDNegozio", tipiDati.Testo, 10, IDNegozio)
                AggiungiParametro(comm, "@IDArticolo", tipiDati.Testo, 50, Articolo)
                AggiungiParametro(comm, "@Articolo", tipiDati.Testo, 50, Articolo)
                AggiungiParametro(comm, "@Taglia", tipiDati.Testo, 5, If(Taglia, ""))
                AggiungiParametro(comm, "@Colore", tipiDati.Testo, 5, If(Colore, ""))
                AggiungiParametro(comm, "@Stagione", tipiDati.Testo, 5, If(Stagione, ""))
                Dim giacenza As Decimal = CDec(comm.ExecuteScalar())
                If BollaEsclusa <> 0 Then
                    comm.CommandText = "SELECT ISNULL(SUM(Movimento.Quantita), 0) FROM Movimento INNER JOIN Articolo ON Movimento.IDArticolo = Articolo.IDArticolo " & _
                        "WHERE Movimento.IDNegozio = @IDNegozio AND Movimento.TipoDocumento = @TipoDocumento AND Movimento.CodiceDocumento = @Bolla AND " & condizione.Replace("Giacenza.", "Movimento.")
                    AggiungiParametro(comm, "@TipoDocumento", tipiDati.Testo, 50, MovimentiManager.Movimento.TipoDocumentoEnum.Bolla.ToString)
                    AggiungiParametro(comm, "@Bolla", tipiDati.Intero, 50, BollaEsclusa)
                    giacenza -= CDec(comm.ExecuteScalar())
                End If
                Return giacenza
            End Using
        End Function

        ''' <summary>
        ''' Salva la giacenza ricevuta dal server: aggiorna la riga di articolo e negozio o la
        ''' inserisce se manca. Il totale della riga che c'è tiene i movimenti del negozio che il server
        ''' non aveva ancora contato: gli scontrini come il negozio li ha (colonne Client) al posto di come
        ''' il server li aveva contati (colonne Server), e le bolle che il server non ha ancora ricevuto (NEW, SPE).
        ''' </summary>
        Public Sub importa(ByVal IDArticolo As String, ByVal IDNegozio As String, ByVal Ordinato As Decimal, ByVal PackingList As Decimal, _
                           ByVal CaricoBolleServer As Decimal, ByVal ScaricoBolleServer As Decimal, ByVal CaricoScontriniServer As Decimal, _
                           ByVal ScaricoScontriniServer As Decimal, ByVal CaricoRettifica As Decimal, ByVal ScaricoRettifica As Decimal, _
                           ByVal GiacenzaTotale As Decimal, ByVal DataAggTotaleGiacenza As Object, ByVal UserIns As Object, ByVal DataIns As Object)
            Using scope As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
                Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                    Dim comm As DbCommand = MyCastDB.NuovoCommand("UPDATE Giacenza SET Ordinato = @Ordinato, PackingList = @PackingList, CaricoBolleServer = @CaricoBolleServer, " & _
                        "ScaricoBolleServer = @ScaricoBolleServer, CaricoScontriniServer = @CaricoScontriniServer, ScaricoScontriniServer = @ScaricoScontriniServer, " & _
                        "CaricoRettifica = @CaricoRettifica, ScaricoRettifica = @ScaricoRettifica, GiacenzaTotale = @GiacenzaTotale - @CaricoScontriniServer - " & _
                        "@ScaricoScontriniServer + ISNULL(CaricoScontriniClient, 0) + ISNULL(ScaricoScontriniClient, 0) + (SELECT ISNULL(SUM(Movimento.Quantita), 0) " & _
                        "FROM Movimento INNER JOIN TrasferimentoT ON Movimento.CodiceDocumento = TrasferimentoT.IDTrasferimentoTServer WHERE Movimento.TipoDocumento = 'Bolla' " & _
                        "AND Movimento.IDArticolo = @IDArticolo AND Movimento.IDNegozio = @IDNegozio AND (TrasferimentoT.SyncCS = 'NEW' OR TrasferimentoT.SyncCS = 'SPE')), " & _
                        "DataAggTotaleGiacenza = @DataAggTotaleGiacenza, UserMod = @UserMod, DataMod = @DataMod WHERE IDArticolo = @IDArticolo AND IDNegozio = @IDNegozio", conn)
                    AggiungiParametro(comm, "@IDArticolo", tipiDati.Testo, 50, IDArticolo)
                    AggiungiParametro(comm, "@IDNegozio", tipiDati.Testo, 10, IDNegozio)
                    AggiungiParametro(comm, "@Ordinato", tipiDati.Decimale, 50, Ordinato)
                    AggiungiParametro(comm, "@PackingList", tipiDati.Decimale, 50, PackingList)
                    AggiungiParametro(comm, "@CaricoBolleServer", tipiDati.Decimale, 50, CaricoBolleServer)
                    AggiungiParametro(comm, "@ScaricoBolleServer", tipiDati.Decimale, 50, ScaricoBolleServer)
                    AggiungiParametro(comm, "@CaricoScontriniServer", tipiDati.Decimale, 50, CaricoScontriniServer)
                    AggiungiParametro(comm, "@ScaricoScontriniServer", tipiDati.Decimale, 50, ScaricoScontriniServer)
                    AggiungiParametro(comm, "@CaricoRettifica", tipiDati.Decimale, 50, CaricoRettifica)
                    AggiungiParametro(comm, "@ScaricoRettifica", tipiDati.Decimale, 50, ScaricoRettifica)
                    AggiungiParametro(comm, "@GiacenzaTotale", tipiDati.Decimale, 50, GiacenzaTotale)
                    AggiungiParametro(comm, "@DataAggTotaleGiacenza", tipiDati.Data, 50, If(DataAggTotaleGiacenza, DBNull.Value))
                    AggiungiParametro(comm, "@UserIns", tipiDati.Testo, 50, If(UserIns, DBNull.Value))
                    AggiungiParametro(comm, "@DataIns", tipiDati.Data, 50, If(DataIns, DBNull.Value))
                    AggiungiParametro(comm, "@UserMod", tipiDati.Testo, 50, CurrentUser.GetInstance().Nome)
                    AggiungiParametro(comm, "@DataMod", tipiDati.Data, 50, Now)
                    If comm.ExecuteNonQuery() = 0 Then
                        comm.CommandText = "INSERT INTO Giacenza (IDArticolo, IDNegozio, Ordinato, PackingList, CaricoBolleServer, ScaricoBolleServer, CaricoScontriniServer, " & _
                            "ScaricoScontriniServer, CaricoBolleClient, ScaricoBolleClient, CaricoScontriniClient, ScaricoScontriniClient, CaricoRettifica, ScaricoRettifica, " & _
                            "GiacenzaTotale, DataAggTotaleGiacenza, UserIns, DataIns) VALUES (@IDArticolo, @IDNegozio, @Ordinato, @PackingList, @CaricoBolleServer, " & _
                            "@ScaricoBolleServer, @CaricoScontriniServer, @ScaricoScontriniServer, 0, 0, 0, 0, @CaricoRettifica, @ScaricoRettifica, @GiacenzaTotale, " & _
                            "@DataAggTotaleGiacenza, @UserIns, @DataIns)"
                        comm.ExecuteNonQuery()
                    End If
                End Using
                scope.Complete()
            End Using
        End Sub

    End Class

End Namespace
