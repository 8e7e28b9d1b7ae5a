' Part of the small replacement of the NegoziWCF web service (see Program.vb): stores the documents a shop
' sends in the head-office database, as the program itself stores those it receives from the shops
' (server keys from the counters, earlier copies of the same shop document replaced, SyncCS NEW/SPE/RIC
' -> RIC, NEWELI/CAN/ELI -> ELI), with the head office's stock moved as its import books them (Movimento, Giacenza).
Imports System.Data.SqlClient
Imports DorvoRio.SalvaDocumenti

Namespace WebServices

    Public Class Service1
        Implements IService1

        Public Function SalvaMovimentiFidelity(ByVal fid As wcfFidelity, ByVal mov As wcfMovimentiFidelity) As WCFrisultato Implements IService1.SalvaMovimentiFidelity
            Dim idClient As Integer
            If fid Is Nothing AndAlso mov Is Nothing Then Return WCFrisultato.STRUTTURADATINONCORRETTA
            If fid IsNot Nothing AndAlso String.IsNullOrEmpty(fid.CodiceCard) Then Return WCFrisultato.STRUTTURADATINONCORRETTA
            If mov IsNot Nothing AndAlso (String.IsNullOrEmpty(mov.IDNegozio) OrElse String.IsNullOrEmpty(mov.CodiceCard) OrElse Not Integer.TryParse(mov.IDClient, idClient)) Then Return WCFrisultato.STRUTTURADATINONCORRETTA
            Return Salva(If(mov Is Nothing, Nothing, mov.IDNegozio),
                Sub(tr)
                    If fid IsNot Nothing Then
                        Comando(tr, "DELETE FROM Fidelity WHERE CodiceCard = @CodiceCard AND CodiceCircuito = @CodiceCircuito", "@CodiceCard", fid.CodiceCard, "@CodiceCircuito", fid.CodiceCircuito).ExecuteNonQuery()
                        Inserisci(tr, "Fidelity", "CodiceCard", fid.CodiceCard, "CodiceCircuito", fid.CodiceCircuito, "Stato", fid.Stato, "IDCliente", fid.IDCliente,
                            "RagioneSociale", fid.RagioneSociale, "Indirizzo", fid.Indirizzo, "Citta", fid.Citta, "Provincia", fid.Provincia, "CAP", fid.CAP,
                            "Paese", fid.Paese, "Telefono", fid.Telefono, "Cellulare", fid.Cellulare, "EMail", fid.Email, "DataNascita", fid.DataNascita,
                            "Sesso", fid.Sesso, "Note", fid.Note, "FineValidita", fid.FineValidita, "SyncCS", Ricevuto(fid.SyncCS),
                            "UserIns", "WEB", "DataIns", Now, "UserMod", "WEB", "DataMod", Now)
                    End If
                    ' a movement already received from the same shop is not stored twice
                    If mov IsNot Nothing AndAlso CInt(Comando(tr, "SELECT COUNT(*) FROM MovimentiFidelity WHERE IDNegozio = @IDNegozio AND IDClient = @IDClient",
                                                             "@IDNegozio", mov.IDNegozio, "@IDClient", idClient).ExecuteScalar()) = 0 Then
                        Inserisci(tr, "MovimentiFidelity", "IDServer", Contatore(tr, "MovimentoFidelityServer"), "IDClient", idClient, "CodiceCard", mov.CodiceCard,
                            "CodiceCircuito", mov.CodiceCircuito, "IDPromo", mov.IDPromo, "IDNegozio", mov.IDNegozio, "IDScontrinoTClient", mov.IDScontrinoTClient,
                            "IDBuono", mov.IDBuono, "TipoMov", mov.TipoMov, "Data", mov.Data, "Punti", mov.Punti, "Valore", mov.Valore, "Note", mov.Note,
                            "SyncCS", "RIC", "UserIns", mov.IDNegozio, "DataIns", Now)
                    End If
                End Sub)
        End Function

        Public Function SalvaScontrino(ByVal sc As wcfScontrino) As WCFrisultato Implements IService1.SalvaScontrino
            If sc Is Nothing OrElse String.IsNullOrEmpty(sc.IDNegozio) OrElse sc.Righe Is Nothing OrElse sc.Righe.Length = 0 Then Return WCFrisultato.STRUTTURADATINONCORRETTA
            Return Salva(sc.IDNegozio,
                Sub(tr)
                    For Each id As Integer In Elenco(tr, "SELECT IDScontrinoTServer FROM ScontrinoT WHERE IDNegozio = @IDNegozio AND IDScontrinoTClient = @IDClient AND SyncCS NOT LIKE 'SER%'",
                                                     "@IDNegozio", sc.IDNegozio, "@IDClient", sc.IDScontrinoTClient)
                        Storna(tr, "Scontrino", id, sc.IDNegozio)
                        For Each sql As String In {"DELETE FROM ScontrinoD_DatiReso WHERE IDScontrinoDServer IN (SELECT IDScontrinoDServer FROM ScontrinoD WHERE IDScontrinoTServer = @ID)",
                                                   "DELETE FROM ScontrinoD WHERE IDScontrinoTServer = @ID", "DELETE FROM ScontrinoT_Promo WHERE IDScontrinoTServer = @ID",
                                                   "DELETE FROM ScontrinoT WHERE IDScontrinoTServer = @ID"}
                            Comando(tr, sql, "@ID", id).ExecuteNonQuery()
                        Next
                    Next
                    Dim idT As Integer = Contatore(tr, "ScontrinoT")
                    Dim sync As String = Ricevuto(sc.SyncCS)
                    Inserisci(tr, "ScontrinoT", "IDScontrinoTServer", idT, "IDScontrinoTClient", sc.IDScontrinoTClient, "IDNegozio", sc.IDNegozio,
                        "IDOperatore", sc.IDOperatore, "NumeroScontrinoCassa", sc.NumeroScFiscale, "NumeroCassa", sc.NumeroCassa, "Data", sc.Data,
                        "Sconto", sc.Sconto, "Deduzione", sc.Deduzione, "Totale", sc.Totale, "TotaleVersato", sc.TotaleVersato, "Resto", sc.Resto,
                        "TipoPagamento", sc.OrigineNumFiscale, "VersatoCONT", sc.VersatoCONT, "VersatoPOS", sc.VersatoPOS, "VersatoCARTA", sc.VersatoCARTA,
                        "VersatoASSEGNI", sc.VersatoASSEGNI, "VersatoALTRO", sc.VersatoALTRO, "Stato", sc.Stato, "CodiceCard", If(sc.CodiceCard, ""),
                        "FasciaPrezzo", sc.FasciaPrezzo, "Anno", sc.Anno, "Stagione", sc.Stagione, "SyncCS", sync,
                        "IDCliente", If(sc.IDCliente = 0, Nothing, CObj(sc.IDCliente)), "Note", sc.Note, "Chiusura", sc.NumeroChiusura,
                        "CodLotteria", sc.CodiceLotteria, "UserIns", sc.IDNegozio, "DataIns", Now, "UserMod", sc.IDNegozio, "DataMod", Now)
                    For Each r As wcfRigaScontrino In sc.Righe
                        Dim idD As Integer = Contatore(tr, "ScontrinoD")
                        Inserisci(tr, "ScontrinoD", "IDScontrinoDServer", idD, "IDScontrinoDClient", If(r.IDScontrinoDClient = 0, idD, r.IDScontrinoDClient),
                            "IDScontrinoTServer", idT, "IDArticolo", r.mIDArticolo, "Prezzo", r.Prezzo, "Quantita", r.Quantita, "Sconto", r.Sconto,
                            "Deduzione", r.Deduzione, "Importo", r.Importo, "TipoAzione", r.TipoAzione, "Note", r.Note, "Stato", r.Stato,
                            "SyncCS", Ricevuto(r.SyncCS), "Categoria", r.mCategoria, "Peso", r.mPeso, "FasciaPrezzo", r.mFasciaPrezzo,
                            "PrezzoAn", r.mPrezzoArticolo, "CostoAn", r.mCostoArticolo, "PrezzoFascia", r.mPrezzoFascia, "AnnoAn", r.mAnnoArticolo,
                            "StagioneAn", r.mStagioneArticolo, "IVA", r.AliquotaIva, "IDOperatore", r.mIDOperatore,
                            "UserIns", sc.IDNegozio, "DataIns", Now, "UserMod", sc.IDNegozio, "DataMod", Now)
                        ' as a receipt's line (ScontrinoManager Riga.Salva): a sale or gift takes the pieces out, a
                        ' return puts them back, an annulled line moves nothing
                        If r.Stato = "AT" OrElse r.Stato = "CH" Then
                            Dim iva As Decimal
                            Decimal.TryParse(r.AliquotaIva, iva)
                            Muovi(tr, sc.IDNegozio, r.mIDArticolo, CInt(If(r.TipoAzione = "RES", r.Quantita, -r.Quantita)), sc.Data, "Scontrino", idT,
                                  If(r.Quantita = 0, 0D, r.Importo / r.Quantita), r.mCostoArticolo, iva, r.mStagioneArticolo, r.mAnnoArticolo, r.mFasciaPrezzo,
                                  r.mPeso, r.mCategoria, "", idD, sc.IDNegozio)
                        End If
                    Next
                    If sc.Promo IsNot Nothing Then
                        For Each p As wcfPromoScontrino In sc.Promo
                            Inserisci(tr, "ScontrinoT_Promo", "IDScontrinoTServer", idT, "Tipo", p.Tipo, "Circuito", p.Circuito, "Codice", p.Codice,
                                "IDPromo", p.IDPromo, "Sconto", p.Sconto, "Note", p.Note, "SyncCS", sync)
                        Next
                    End If
                End Sub)
        End Function

        Public Function SalvaTrasferimento(ByVal t As wcfTrasferimento) As WCFrisultato Implements IService1.SalvaTrasferimento
            If t Is Nothing OrElse String.IsNullOrEmpty(t.IDNegozioMittente) OrElse t.Righe Is Nothing Then Return WCFrisultato.STRUTTURADATINONCORRETTA
            Return Salva(t.IDNegozioMittente,
                Sub(tr)
                    For Each id As Integer In Elenco(tr, "SELECT IDTrasferimentoTServer FROM TrasferimentoT WHERE IDNegozio = @IDNegozio AND IDTrasferimentoTClient = @IDClient AND SyncCS NOT LIKE 'SER%'",
                                                     "@IDNegozio", t.IDNegozioMittente, "@IDClient", t.mIDTrasferimentoTClient)
                        Storna(tr, "Bolla", id, t.IDNegozioMittente)
                        Comando(tr, "DELETE FROM TrasferimentoD WHERE IDTrasferimentoTServer = @ID", "@ID", id).ExecuteNonQuery()
                        Comando(tr, "DELETE FROM TrasferimentoT WHERE IDTrasferimentoTServer = @ID", "@ID", id).ExecuteNonQuery()
                    Next
                    Dim idT As Integer = Contatore(tr, "TrasferimentoT")
                    Inserisci(tr, "TrasferimentoT", "IDTrasferimentoTServer", idT, "IDTrasferimentoTClient", t.mIDTrasferimentoTClient, "IDNegozio", t.IDNegozioMittente,
                        "NumeroTrasferimentoNegozio", t.NumeroTrasferimentoNegozio, "DataTrasferimentoNegozio", t.DataTrasferimentoNegozio,
                        "DescrizioneMittente", t.DescrizioneMittente, "IndirizzoMittente", t.IndirizzoMittente, "CittaMittente", t.CittaMittente,
                        "CAPMittente", t.CAPMittente, "ProvinciaMittente", t.ProvinciaMittente, "PaeseMittente", t.PaeseMittente,
                        "RagSocialeDestinatario", t.RagioneSocialeDestinatario, "PIvaDestinatario", t.PIVADestinatario, "CFDestinatario", t.CFDestinatario,
                        "IndirizzoDestinatario", t.IndirizzoDestinatario, "CittaDestinatario", t.CittaDestinatario, "CAPDestinatario", t.CAPDestinatario,
                        "ProvinciaDestinatario", t.ProvinciaDestinatario, "PaeseDestinatario", t.PaeseDestinatario, "TelefonoDestinatario", t.TelefonoDestinatario,
                        "FaxDestinatario", t.FaxDestinatario, "IDNegozioDestinazione", t.IDNegozioDestinazione, "DescrizioneDestinazione", t.DescrizioneDestinazione,
                        "IndirizzoDestinazione", t.IndirizzoDestinazione, "CittaDestinazione", t.CittaDestinazione, "CAPDestinazione", t.CAPDestinazione,
                        "ProvinciaDestinazione", t.ProvinciaDestinazione, "PaeseDestinazione", t.PaeseDestinazione, "Mezzo", t.MezzoTrasporto,
                        "Causale", t.Causale, "Porto", t.Porto, "Aspetto", t.AspettoColli, "Colli", t.Colli, "Peso", t.Peso, "Anno", t.Anno, "Note", t.Note,
                        "NumeroBolla", If(t.mEsisteNumBolla, CObj(t.mNumBolla), Nothing), "DataBolla", If(t.mEsisteDataBolla, CObj(t.mDataBolla), Nothing),
                        "StatoBolla", t.mStatoBolla, "AnnoStagione", t.AnnoStagione, "Stagione", t.Stagione, "SyncCS", Ricevuto(t.SyncCS),
                        "IDClienteDestinazione", If(t.mEsisteIDClienteDestinazione, CObj(t.mIDClienteDestinazione), Nothing), "Vettore", t.Vettore,
                        "DataMailDestinatario", If(t.mEsisteDataMailDestinatario, CObj(t.mDataMailDestinatario), Nothing),
                        "UserIns", t.IDNegozioMittente, "DataIns", Now, "UserMod", t.IDNegozioMittente, "DataMod", Now)
                    For Each r As wcfRigaTrasferimento In t.Righe
                        Dim idD As Integer = Contatore(tr, "TrasferimentoD")
                        Inserisci(tr, "TrasferimentoD", "IDTrasferimentoDServer", idD, "IDTrasferimentoDClient", If(r.IDTrasferimentoDClient = 0, idD, r.IDTrasferimentoDClient),
                            "IDTrasferimentoTServer", idT, "Riga", r.NRiga, "IDArticolo", r.mIDArticolo, "Prezzo", r.Prezzo, "Quantita", r.Quantita,
                            "Sconto", r.Sconto, "Deduzione", r.Deduzione, "Importo", r.Importo, "Note", r.Note, "SyncCS", Ricevuto(r.SyncCS),
                            "Categoria", r.mCategoria, "Peso", r.mPeso, "PrezzoAn", r.mPrezzoArticolo, "CostoAn", r.mCostoArticolo,
                            "PrezzoFascia", r.mPrezzoFascia, "FasciaPrezzo", r.mFasciaPrezzo, "AnnoAn", r.mAnnoArticolo, "StagioneAn", r.mStagioneArticolo)
                        ' as a transfer's line (RigaTrasferimento.Salva): the pieces leave the sender and reach the
                        ' destination, if any, at the VAT the head office gave the article; a cancelled one moves nothing
                        If Ricevuto(r.SyncCS) <> "ELI" Then
                            Dim iva As Object = Comando(tr, "SELECT I.prc_iva FROM tblIva I INNER JOIN Articolo A ON A.Iva = I.cod_iva WHERE A.IDArticolo = @IDArticolo",
                                                        "@IDArticolo", r.mIDArticolo).ExecuteScalar()
                            Dim sposta As Action(Of String, Integer) = Sub(negozio, pezzi) Muovi(tr, negozio, r.mIDArticolo, pezzi, t.DataTrasferimentoNegozio, "Bolla", idT,
                                If(r.Quantita = 0, 0D, r.Importo / r.Quantita), r.mCostoArticolo, If(iva Is Nothing OrElse iva Is DBNull.Value, 0D, CDec(iva)),
                                r.mStagioneArticolo, r.mAnnoArticolo, r.mFasciaPrezzo, r.mPeso, r.mCategoria, t.Causale, idD, t.IDNegozioMittente)
                            sposta(t.IDNegozioMittente, -CInt(r.Quantita))
                            If Not String.IsNullOrEmpty(t.IDNegozioDestinazione) Then sposta(t.IDNegozioDestinazione, CInt(r.Quantita))
                        End If
                    Next
                End Sub)
        End Function

        ''' A stock movement booked as the head office books it (MovimentiManager.nuovo, Server columns): the
        ''' Movimento row with its report columns, its quantity added to the shop's Giacenza row (made when missing).
        Private Shared Sub Muovi(ByVal tr As SqlTransaction, ByVal IDNegozio As String, ByVal IDArticolo As String, ByVal Quantita As Integer, ByVal Data As Date,
                                 ByVal TipoDocumento As String, ByVal CodiceDocumento As Integer, ByVal Prezzo As Decimal, ByVal Costo As Decimal, ByVal PercIva As Decimal,
                                 ByVal Stagione As String, ByVal Anno As String, ByVal FasciaPrezzo As Integer, ByVal Peso As Decimal, ByVal Categoria As Long,
                                 ByVal Causale As String, ByVal RigaDocumento As Integer, ByVal Utente As String)
            ' a sale counts in rptVenduto only, with the opposite sign
            Dim disponibilita As Decimal = If(TipoDocumento = "Scontrino", 0D, Quantita)
            Dim venduto As Decimal = If(TipoDocumento = "Scontrino", -Quantita, 0D)
            Dim iva As Decimal = (100 + PercIva) / 100
            Inserisci(tr, "Movimento", "IDMovimento", Contatore(tr, "Movimento"), "IDNegozio", IDNegozio, "IDArticolo", IDArticolo, "Quantita", Quantita, "Data", Data,
                "TipoMovimento", If(Quantita < 0, "Scarico", "Carico"), "CodiceDocumento", CodiceDocumento.ToString, "TipoDocumento", TipoDocumento, "Prezzo", Prezzo,
                "Costo", Costo, "Stagione", Stagione, "Anno", Anno, "rptPackingList", 0D, "rptCarico", If(disponibilita > 0, disponibilita, 0D),
                "rptScarico", If(disponibilita < 0, disponibilita, 0D), "rptDisponibilita", disponibilita, "rptDisponibilitaCostoImponibile", disponibilita * Costo,
                "rptDisponibilitaCostoIvato", disponibilita * Costo * iva, "rptVenduto", venduto, "rptVendutoPrezzoIvato", venduto * Prezzo,
                "rptVendutoPrezzoImponibile", venduto * Prezzo / iva, "rptVendutoCostoImponibile", venduto * Costo, "rptVendutoCostoIvato", venduto * Costo * iva,
                "UserIns", Utente, "DataIns", Now, "UserMod", Utente, "DataMod", Now, "FasciaPrezzo", FasciaPrezzo, "Categoria", Categoria, "Peso", Peso,
                "RigaDocumento", RigaDocumento, "Causale", Causale, "PercIva", PercIva)
            Dim colonna As String = ColonnaGiacenza(TipoDocumento, Quantita)
            If Giacenza(tr, IDNegozio, IDArticolo, colonna, Quantita, Utente) = 0 Then
                Dim valori As New List(Of Object)
                For Each c As String In {"Ordinato", "PackingList", "CaricoBolleServer", "ScaricoBolleServer", "CaricoScontriniServer", "ScaricoScontriniServer",
                                         "CaricoBolleClient", "ScaricoBolleClient", "CaricoScontriniClient", "ScaricoScontriniClient", "CaricoRettifica", "ScaricoRettifica"}
                    valori.AddRange({c, If(c = colonna, Quantita, 0)})
                Next
                valori.AddRange({"GiacenzaTotale", Quantita, "UserIns", Utente, "DataIns", Now, "IDArticolo", IDArticolo, "IDNegozio", IDNegozio})
                Inserisci(tr, "Giacenza", valori.ToArray)
            End If
        End Sub

        ''' Takes back the movements of an earlier copy of a document (MovimentiManager.elimina): each quantity
        ''' leaves the Giacenza column it was added to, and the movements are deleted.
        Private Shared Sub Storna(ByVal tr As SqlTransaction, ByVal TipoDocumento As String, ByVal CodiceDocumento As Integer, ByVal Utente As String)
            Dim movimenti As New List(Of Object())
            Using dr As SqlDataReader = Comando(tr, "SELECT IDNegozio, IDArticolo, Quantita FROM Movimento WHERE TipoDocumento = @TipoDocumento AND CodiceDocumento = @CodiceDocumento",
                                                "@TipoDocumento", TipoDocumento, "@CodiceDocumento", CodiceDocumento.ToString).ExecuteReader()
                While dr.Read()
                    movimenti.Add({dr(0), dr(1), CInt(dr(2))})
                End While
            End Using
            For Each m As Object() In movimenti
                Giacenza(tr, CStr(m(0)), CStr(m(1)), ColonnaGiacenza(TipoDocumento, CInt(m(2))), -CInt(m(2)), Utente)
            Next
            Comando(tr, "DELETE FROM Movimento WHERE TipoDocumento = @TipoDocumento AND CodiceDocumento = @CodiceDocumento",
                    "@TipoDocumento", TipoDocumento, "@CodiceDocumento", CodiceDocumento.ToString).ExecuteNonQuery()
        End Sub

        ''' Adds pezzi to the column and to the total of the shop's stock row; the rows changed.
        Private Shared Function Giacenza(ByVal tr As SqlTransaction, ByVal IDNegozio As String, ByVal IDArticolo As String, ByVal colonna As String, ByVal pezzi As Integer, ByVal Utente As String) As Integer
            Return Comando(tr, "UPDATE Giacenza SET " & colonna & " = " & colonna & " + @Pezzi, GiacenzaTotale = GiacenzaTotale + @Pezzi, UserMod = @Utente, DataMod = @Data " &
                           "WHERE IDArticolo = @IDArticolo AND IDNegozio = @IDNegozio", "@Pezzi", pezzi, "@Utente", Utente, "@Data", Now, "@IDArticolo", IDArticolo, "@IDNegozio", IDNegozio).ExecuteNonQuery()
        End Function

        ''' The Giacenza column a movement of the head office adds to, e.g. ScaricoScontriniServer for a sale.
        Private Shared Function ColonnaGiacenza(ByVal TipoDocumento As String, ByVal Quantita As Integer) As String
            Return If(Quantita < 0, "Scarico", "Carico") & If(TipoDocumento = "Bolla", "Bolle", "Scontrini") & "Server"
        End Function

        ''' The state a document sent by a shop takes in the head office. One the head office already had comes
        ''' again with the state the shop then gave it (RIC or ELI), as an annulled receipt does (Scontrino.Salva
        ''' keeps it): it stays the shop's copy, the one the head office's import of the shop's documents replaces.
        Private Shared Function Ricevuto(ByVal SyncCS As String) As String
            Select Case SyncCS
                Case "NEW", "SPE", "RIC" : Return "RIC"
                Case "NEWELI", "CAN", "ELI" : Return "ELI"
                Case Else : Return "SERVER"
            End Select
        End Function

        ''' Runs scrivi in one transaction: ERRORE when the sending shop is not defined in the head
        ''' office, ERRORESERVER when the database fails, OK once everything is written.
        Private Shared Function Salva(ByVal IDNegozio As String, ByVal scrivi As Action(Of SqlTransaction)) As WCFrisultato
            Try
                Using cn As New SqlConnection(Db.ConnectionString)
                    cn.Open()
                    Using tr As SqlTransaction = cn.BeginTransaction()
                        If IDNegozio IsNot Nothing AndAlso CInt(Comando(tr, "SELECT COUNT(*) FROM Negozio WHERE IDNegozio = @IDNegozio", "@IDNegozio", IDNegozio).ExecuteScalar()) = 0 Then
                            Console.Error.WriteLine("Negozio " & IDNegozio & " non definito")
                            Return WCFrisultato.ERRORE
                        End If
                        scrivi(tr)
                        tr.Commit()
                    End Using
                End Using
                Return WCFrisultato.OK
            Catch ex As Exception
                Console.Error.WriteLine(ex.ToString)
                Return WCFrisultato.ERRORESERVER
            End Try
        End Function

    End Class

End Namespace
