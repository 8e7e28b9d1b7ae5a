' Imports rows of inventory movements received in a DataTable into the central inventory database,
' adding new movements and updating existing ones. A first pass turns each row into a
' DBMovimentiInventario and tries to resolve the article's ID, year and season from the article
' tables. A second pass saves each built movement one at a time through the same data context,
' raising OperazioneInCorso after each one. A last step raises the shop's inventory counter in DES
' VAR when the imported IDs go past it. OperazioneCompletata is raised at the end whether the
' import worked or failed.
Imports DorvoRio.fendalia.common

Namespace Manager

    Partial Public Class SyncManager

        ''' <summary>
        ''' IMPORTA una/piu riga sul db centrale che contiene SOLO lo storico dei movimenti inventario (ripristino DT ricevuto nel messaggio)
        ''' </summary>
        Public Sub importaDTMovInv(ByVal DT As DataTable)

            ' Any error not handled inside is wrapped and rethrown, and the Finally block still
            ' raises OperazioneCompletata.
            Try

                ' One context serves both the article lookups and every SubmitChanges, so changes
                ' still pending in it are sent again by the next submit.
                Dim mycontext As New InventariDataContext
                Dim myStoricoMovInv As DBMovimentiInventario
                Dim mviItemToInsert As New List(Of DBMovimentiInventario)
                ' Despite its name, this counts the rows saved so far, for the progress event.
                Dim IDInventario As Integer = 0
                ' This is the highest IDInventario among the received rows, checked later against
                ' the DES VAR counter.
                Dim maxIDInventario As Integer = 0
                ' Only the shop of the last row is kept, so the counter update targets that shop
                ' alone. With an empty table it stays "" and the update is skipped.
                Dim lastIDNegozio As String = ""

                For Each drMovInv As DataRow In DT.Rows

                    myStoricoMovInv = New DBMovimentiInventario

                    lastIDNegozio = drMovInv("IDNegozio")
                    myStoricoMovInv.IDNegozio = drMovInv("IDNegozio")

                    'gestisco il contatore MAX inventari
                    If maxIDInventario < CInt(drMovInv("IDInventario")) Then
                        ' The comparison above uses CInt, so IDs compare as numbers and not as
                        ' text.
                        maxIDInventario = drMovInv("IDInventario")
                    End If

                    'setto i valori presi dal System BackOffice nel DB Inventari RemoteBO (py x retrocompatibilita')
                    myStoricoMovInv.IDInventario = drMovInv("IDInventario")
                    myStoricoMovInv.DescInv = drMovInv("DescInv")

                    myStoricoMovInv.BarCode = drMovInv("BarCode")
                    myStoricoMovInv.IDArticolo = drMovInv("IDArticolo")
                    myStoricoMovInv.Codice = drMovInv("Codice")
                    myStoricoMovInv.TG = drMovInv("TG")
                    myStoricoMovInv.CL = drMovInv("CL")
                    myStoricoMovInv.Descrizione = drMovInv("Descrizione")
                    myStoricoMovInv.Prezzo = CDec(drMovInv("Prezzo"))
                    myStoricoMovInv.Quantita = CInt(drMovInv("Quantita"))
                    myStoricoMovInv.GiacenzaInData = CInt(drMovInv("GiacenzaInData"))
                    myStoricoMovInv.Anno = drMovInv("Anno")
                    myStoricoMovInv.Stagione = drMovInv("Stagione")

                    ' If year or season is missing, the article is found by code, size, colour and
                    ' barcode, and its ID, year and season are filled in. Otherwise, code, size,
                    ' colour, year and season are used to get only the ID.
                    If String.IsNullOrEmpty(myStoricoMovInv.Anno) OrElse _
                        String.IsNullOrEmpty(myStoricoMovInv.Stagione) Then

                        Dim listArt = (From art In mycontext.DBArticolo
                                      Join bar In mycontext.DBArticoloBarcode On art.IDArticolo Equals bar.IDArticolo
                                      Where _
                                        myStoricoMovInv.Codice = art.Articolo AndAlso _
                                        myStoricoMovInv.TG = art.Taglia AndAlso _
                                        myStoricoMovInv.CL = art.Colore AndAlso _
                                        myStoricoMovInv.BarCode = bar.Barcode _
                                      Select art).ToList

                        ' Only a single match is applied. With zero or several matches, the values
                        ' taken from the received row stay as they are.
                        If listArt IsNot Nothing AndAlso listArt.Count = 1 Then

                            myStoricoMovInv.IDArticolo = listArt(0).IDArticolo
                            myStoricoMovInv.Anno = listArt(0).Anno
                            myStoricoMovInv.Stagione = listArt(0).Stagione

                        End If

                    Else

                        Dim listArt = (From art In mycontext.DBArticolo
                                      Where _
                                        myStoricoMovInv.Codice = art.Articolo AndAlso _
                                        myStoricoMovInv.TG = art.Taglia AndAlso _
                                        myStoricoMovInv.CL = art.Colore AndAlso _
                                        myStoricoMovInv.Anno = art.Anno AndAlso _
                                        myStoricoMovInv.Stagione = art.Stagione _
                                      Select art).ToList

                        ' The same single-match rule applies here. With no single match, the
                        ' IDArticolo from the row is kept.
                        If listArt IsNot Nothing AndAlso listArt.Count = 1 Then
                            myStoricoMovInv.IDArticolo = listArt(0).IDArticolo
                        End If

                    End If

                    ' Every imported movement is tagged with SyncCS "RIC".
                    myStoricoMovInv.SyncCS = "RIC"

                    mviItemToInsert.Add(myStoricoMovInv)

                Next

                ' A movement counts as already present when code, size, colour, year, season, shop
                ' and inventory ID all match.
                For Each myMovInv In mviItemToInsert

                    myStoricoMovInv = myMovInv

                    Dim isFound As DBMovimentiInventario = _
                        (From movInv In mycontext.DBMovimentiInventario _
                        Where movInv.Codice = myStoricoMovInv.Codice And _
                        movInv.TG = myStoricoMovInv.TG _
                        And movInv.CL = myStoricoMovInv.CL _
                        And movInv.Anno = myStoricoMovInv.Anno And _
                        movInv.Stagione = myStoricoMovInv.Stagione And _
                        myStoricoMovInv.IDNegozio = movInv.IDNegozio And _
                        myStoricoMovInv.IDInventario = movInv.IDInventario _
                    Select movInv).FirstOrDefault

                    If isFound IsNot Nothing Then

                        ' An existing IDArticolo is not overwritten with an empty one. DescInv and
                        ' GiacenzaInData of existing rows are left unchanged.
                        If Not String.IsNullOrEmpty(myStoricoMovInv.IDArticolo) Then
                            isFound.IDArticolo = myStoricoMovInv.IDArticolo
                        End If

                        isFound.BarCode = myStoricoMovInv.BarCode
                        isFound.Descrizione = myStoricoMovInv.Descrizione
                        isFound.Prezzo = myStoricoMovInv.Prezzo
                        isFound.Quantita = myStoricoMovInv.Quantita

                        ' Each movement is committed on its own, so a failure shows a message and
                        ' the loop goes on with the next row.
                        Try
                            mycontext.SubmitChanges()
                        Catch ex As Exception
                            DorvoRio.frmMsgBox.MostraMessaggio("Errore nell'aggiornamento movimento inventario. " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                        End Try

                    Else

                        mycontext.DBMovimentiInventario.InsertOnSubmit(myStoricoMovInv)

                        Try
                            mycontext.SubmitChanges()
                        Catch ex As Exception
                            ' Removes the failed insert from the context's pending changes so the
                            ' next SubmitChanges does not send it again.
                            mycontext.DBMovimentiInventario.DeleteOnSubmit(myStoricoMovInv)
                            DorvoRio.frmMsgBox.MostraMessaggio("Errore nell'inserimento movimento. " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                        End Try

                    End If

                    'raise evento avanzamento elaborazione
                    IDInventario += 1
                    ' For example, a table of 5 rows raises (1,5), (2,5) … (5,5).
                    RaiseEvent OperazioneInCorso(IDInventario, DT.Rows.Count)

                Next

                'recupera il max ID inventario dal DES VAR del negozio e confronta col max ID ricevuto, x capire se è necessario
                'aggiornare il contatore
                Try
                    ' For example, if the rows carry IDInventario 3 and 7 and the shop's
                    ' "Inventario" entry has Sequenza 5, a copy with Sequenza 7 is passed to
                    ' nuovo. If Sequenza is 7 or more, nothing changes.
                    If lastIDNegozio <> "" Then

                        Dim managerDesVar As New DesvarManager

                        Dim listDesVar As List(Of DesvarManager.DesVar) = managerDesVar.leggi("Inventario", lastIDNegozio)

                        If listDesVar.Count > 0 Then

                            ' Only the first entry returned by leggi is checked.
                            Dim d As DesvarManager.DesVar = listDesVar(0)

                            If d.Sequenza < maxIDInventario Then

                                ' The new entry copies Chiave, Codice, Descrizione and ID from the
                                ' existing one, with only the sequence raised.
                                Dim d2 As DesvarManager.DesVar = New DesvarManager.DesVar(d.Chiave, d.Codice, d.Descrizione, maxIDInventario, d.ID, "", "")

                                managerDesVar.nuovo(d2)

                            End If

                        End If

                    End If
                Catch ex As Exception
                    ' A counter failure is only logged and not rethrown, so the import itself
                    ' still ends without an error.
                    MyLog.SystemError("ImportDTMOVInv", "ATTENZIONE! l'aggiornamento del contatore in DES VAR per l'inventario del negozio '" & lastIDNegozio & "' NON e' riuscito!!!!", ex)
                End Try

            Catch ex As Exception
                ' The original exception is kept as the inner exception for the caller.
                Throw New Exception("Errore durante l'importazione dei Movimenti di Inventario. ", ex)
            Finally
                RaiseEvent OperazioneCompletata()
            End Try

        End Sub

    End Class

End Namespace
