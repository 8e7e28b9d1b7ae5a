' Creates article variants from a parent article, spreads one unit of quantity over an article's
' split parts, and prints barcode labels. Duplica builds a variant that inherits the parent's
' attributes and gets a new barcode, writes it, and records its first price change. Esplodi first
' normalises the given split parts, setting their category and share. It then applies a fresh
' clone of them to every editable, non-split article that has the same code and category.
' StampaEtichetta joins the label text of every eligible entry into one byte stream and sends it
' to the printer in a single call, asking first when the label count is above a configured
' threshold.
Imports System.Data.Common
Imports DorvoRio.fendalia.common

Namespace Manager
Partial Public Class ArticoliManager

    ''' <summary>
    ''' Returns the variant of Padre for the given size, colour, year and season. If that variant
    ''' already exists as visible, a message is shown and the article built from those keys is
    ''' returned without writing anything.
    ''' </summary>
    Public Function Duplica(ByRef Padre As Articolo, codTaglia As String, codColore As String, strAnno As String, strStagione As String) As Articolo
        Dim NuovoArticolo As Articolo
        Dim Prefissoprezzo As String = "00"

        Prefissoprezzo = Prefissoprezzo & strAnno
        ' Keeps the last two characters of the zero-padded year: "2013" becomes "13" and "5"
        ' becomes "05".
        Prefissoprezzo = Prefissoprezzo.Substring(Prefissoprezzo.Length - 2)

        NuovoArticolo = New Articolo(Padre.Articolo, codTaglia, codColore, strAnno, strStagione)

        If NuovoArticolo.Esiste(Articolo.StatoArticolo.Visibile) Then
            MsgBox("Articolo: " & NuovoArticolo.Articolo & " - " & NuovoArticolo.Colore & " - " & NuovoArticolo.Taglia & " gia' registrato in archivio.", MsgBoxStyle.Information)
        Else
            Dim annoStagione As String
            Dim strBarcode As String

            annoStagione = ""
            annoStagione = "00" & strAnno
            ' Two-digit year plus the season's first character, so "2013" with a season starting
            ' "E" gives "13E". An empty season throws here.
            annoStagione = annoStagione.Substring(annoStagione.Length - 2) & strStagione.Substring(0, 1)

            ' The barcode comes from the parent's code combined with the new size, colour and
            ' year-season key.
            strBarcode = DocumentiManager.getBarcode(Padre.Articolo, codTaglia, codColore, annoStagione)

            With NuovoArticolo
                ' Descriptive and price fields are copied from the parent. The season's first
                ' letter selects the flag passed after Azione: "A" for E or P, "P" otherwise. VAT
                ' is taken from the current configuration, not from the parent.
                NuovoArticolo = New Articolo(New BarcodeManager.Barcode(strBarcode), _
                                             Padre.Articolo, codTaglia, codColore, _
                                             Padre.Descrizione, Padre.Gruppo, _
                                             Padre.Famiglia, Padre.Sesso, _
                                             Padre.Linea, Padre.Tipologia, _
                                             Padre.Continuativo, Padre.Fascia, _
                                             Padre.Reparto, Padre.Tema, _
                                             Padre.Occasione, Padre.Costo, _
                                             Padre.Prezzo, Padre.Stato, _
                                             Padre.Tipo, Prefissoprezzo, _
                                             Padre.Azione, _
                                             If(strStagione.Substring(0, 1) = "E" Or strStagione.Substring(0, 1) = "P", "A", "P"),
                                             Padre.Marchio, "", _
                                             Padre.Prezzo1, _
                                             Padre.Prezzo2, _
                                             Padre.Prezzo3, _
                                             Padre.Prezzo4, _
                                             Padre.Prezzo5, _
                                             strStagione.Substring(0, 1), _
                                             Padre.Uscita, _
                                             Padre.DataUltimoPrezzo, CFGManager.IVA, _
                                             Padre.Fornitore, _
                                             Padre.TipoCodice, Articolo.TipoModifica.Altro, True, Padre.StampaInStagione, Padre.Modello, Padre.Composizione, Padre.Note1, Padre.Note2, Padre.Um)

            End With


            Dim objPrezzi As New ModificaPrezziManager

            NuovoArticolo.scriviDB(TipoGestione.Semplice, False, False, False, False)

            ' Only a newly written variant gets a price change entry. It carries the parent's
            ' original outlet price, and both other amounts are zero.
            objPrezzi.AggiungiModificaPrezzo(NuovoArticolo.IdArticolo, Padre.PrezzoOriginaleOutlet(False), 0, 0)

        End If

        Return NuovoArticolo

    End Function

    ''' <summary>
    ''' Prepares artSpezzati in place, since the caller's objects receive their category and
    ''' quantity. Each matching visible article then gets its own cloned set through
    ''' Articolo.Esplodi. Any failure is logged and rethrown wrapped in a plain Exception.
    ''' </summary>
    Public Sub Esplodi(typeGestioneArticoli As TipoGestione, artCompleto As Articolo, artSpezzati As List(Of Spezzato))
        Dim lista As New List(Of Spezzato)
        Dim rdListaSpezzato As DbDataReader = Nothing
        Dim Qry As String
        Dim cmdCercaSpezzati As DbCommand
        Dim cnSpezzati As DbConnection
        Dim Articolo As Articolo
        Dim QtaSpezzato As Decimal
        Dim IndiceSpezzato As Integer
        Dim SpezzatoGenerico As Spezzato
        Dim ProgressivoSpezzatoGenerico As Long

        Try

            'Controllo che l'articolo spezzato sia stato salvato
            If artCompleto.IdArticolo = "" Then
                ' An empty IdArticolo means the parent was never saved. The exception thrown here
                ' is caught below and rethrown under the "Eccezione Articoli" message.
                MyLog.SystemInfo(strChiave_Log, "Articoli ESPLODI: L'articolo padre non esiste", Nothing)
                Throw New ArticoliManager.ArticoloException("Articolo padre inesistente")
            End If

            ' Selects the articles that share the parent's code and category, that are not
            ' split-type, and whose lock state is editable.
            Qry = " SELECT IdArticolo FROM Articolo " & _
                  " WHERE Articolo.Articolo = @Articolo AND Articolo.Categoria=@Categoria AND Articolo.Tipo<>@TipoDiverso AND Articolo.LockArticolo=@LockArticolo"

            cnSpezzati = SQLDatabase.getNewOpenConnection
            Try
                cmdCercaSpezzati = MyCastDB.NuovoCommand(Qry)
                cmdCercaSpezzati.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", MyCastDB.tipiDati.Testo, 50))
                cmdCercaSpezzati.Parameters.Add(MyCastDB.NuovoParametro("@Categoria", MyCastDB.tipiDati.Testo, 5))
                cmdCercaSpezzati.Parameters.Add(MyCastDB.NuovoParametro("@TipoDiverso", MyCastDB.tipiDati.Testo, 5))
                cmdCercaSpezzati.Parameters.Add(MyCastDB.NuovoParametro("@LockArticolo", MyCastDB.tipiDati.Testo, 10))

                cmdCercaSpezzati.Parameters("@TipoDiverso").Value = Articolo.TipoArticolo2String(Articolo.TipoArticolo.Spezzato)
                cmdCercaSpezzati.Parameters("@Articolo").Value = artCompleto.Articolo
                cmdCercaSpezzati.Parameters("@Categoria").Value = artCompleto.Categoria
                cmdCercaSpezzati.Parameters("@LockArticolo").Value = Articolo.StatoLockArticolo2String(Articolo.StatoLockArticolo.Editabile)

                QtaSpezzato = 1

                'Calcolo la qta da piazzare su ogni spezzato
                If artSpezzati.Count > 0 Then
                    ' Each part gets an equal share of one unit, rounded to four decimals. With no
                    ' parts the loop below does nothing.
                    QtaSpezzato = Decimal.Round(1D / (artSpezzati.Count), 4)
                End If

                'Codice aggiunto il 27-04-2012 per corretto aggiornamento degli spezzati
                IndiceSpezzato = 1
                ' Parts without a category (zero or negative) get consecutive values starting from
                ' the parent's next split category. Parts that already have one keep it, and the
                ' counter does not advance for them.
                ProgressivoSpezzatoGenerico = artCompleto.GetCategoriaSpezzato

                'Assegno la categoria e la quantita di ogni spezzato generico
                For Each SpezzatoGenerico In artSpezzati

                    'Assegno per corretto funzionamento varianti
                    If SpezzatoGenerico.Categoria <= 0 Then
                        SpezzatoGenerico.Categoria = ProgressivoSpezzatoGenerico
                        ProgressivoSpezzatoGenerico = ProgressivoSpezzatoGenerico + 1
                    End If

                    If IndiceSpezzato < artSpezzati.Count Then
                        SpezzatoGenerico.Quantita = QtaSpezzato
                    Else

                        ' The last part absorbs the rounding remainder so the shares add up to
                        ' exactly 1. With three parts, the first two get 0.3333 each and the last
                        ' gets 1 - 0.6666 = 0.3334.
                        SpezzatoGenerico.Quantita = Decimal.Round(1 - (QtaSpezzato * (artSpezzati.Count - 1)), 4)

                    End If

                    IndiceSpezzato += 1

                Next

                cmdCercaSpezzati.Connection = cnSpezzati
                rdListaSpezzato = cmdCercaSpezzati.ExecuteReader
                While rdListaSpezzato.Read

                    ' Recupero idArticolo
                    If rdListaSpezzato("IdArticolo") IsNot Convert.DBNull Then

                        ' Rows with a null id are skipped, as are articles that no longer exist as
                        ' visible.
                        Articolo = New Articolo(CStr(rdListaSpezzato("IDArticolo")))
                        If Articolo.Esiste(ArticoliManager.Articolo.StatoArticolo.Visibile) Then

                            ' The same list is refilled for every target article. Each one gets
                            ' new clones, so ids set for one article never reach another article
                            ' or artSpezzati.
                            lista.Clear()

                            For index = 0 To artSpezzati.Count - 1
                                Dim sp As Spezzato = CType(artSpezzati(index).Clone, Spezzato)
                                sp.IdArticolo = Articolo.IdArticolo
                                ' The clone takes the target's id, and its split id is reset to
                                ' -1.
                                sp.IdSpezzato = -1
                                lista.Add(sp)

                            Next

                            Articolo.Esplodi(typeGestioneArticoli, lista)


                        End If
                    End If

                End While

                ' The outer Finally also closes the reader when an exception stops the loop before
                ' this point.
                rdListaSpezzato.Close()

            Finally
                If Not cnSpezzati Is Nothing Then
                    cnSpezzati.Dispose()
                End If
            End Try

        Catch ex As ArticoliManager.ArticoloException
            MyLog.SystemError(strChiave_Log, "Errore nella salvataggio degli articoli figlio - Eccezione Articoli", ex)
            ' Both handlers log the error first, then rethrow with the original exception as the
            ' inner one.
            Throw New Exception("Errore nella creazione dell'elenco articoli - Eccezione Articoli", ex)
        Catch ex As Exception
            MyLog.SystemError(strChiave_Log, "Errore nella salvataggio degli articoli figlio", ex)
            Throw New Exception("Errore nella creazione dell'elenco articoli", ex)
        Finally
            'Chiudo il reader
            If Not rdListaSpezzato Is Nothing Then
                If Not rdListaSpezzato.IsClosed Then rdListaSpezzato.Close()
            End If

        End Try

    End Sub

    'Richiama la stampa dei barcode 
    Public Sub StampaEtichetta(ByRef elenco As List(Of EtichettaArticolo), myIDNegozio As String, ControllaGiacenza As Boolean, nomeStampante As String)
        ' Entries are skipped when ControllaGiacenza is on and the shop has no positive stock. An
        ' entry whose text cannot be built is logged and counted, and the remaining entries are
        ' still printed.
        Dim objGiacMng As New Manager.GiacenzeManager
        Dim Errori As Integer
        Dim Testo As Byte() = System.Text.Encoding.UTF8.GetBytes("")
        Dim NumeroEtichette As Integer
        Dim EtichettaArticolo As EtichettaArticolo

        'Conto QTà articoli
        NumeroEtichette = 0
        Errori = 0
        If elenco.Count > 0 Then
            For Each EtichettaArticolo In elenco
                ' Or evaluates both operands, so stock is read for every entry even when
                ' ControllaGiacenza is False; the flag only decides whether the result matters.
                If Not ControllaGiacenza Or objGiacMng.RilevaGiacenzaArticolo(EtichettaArticolo.IDArticolo, myIDNegozio) > 0 Then
                    Try
                        'Concateno stringa mandata a stampante
                        Testo = Testo.Concat(Functions.GetTestoStampaMatricole(EtichettaArticolo.IDArticolo, EtichettaArticolo.Qta, False, 0, EtichettaArticolo.Prezzo, myIDNegozio, DateTime.Now)).ToArray()
                        ' This counts the labels of the entry (its Qta), only once its text is
                        ' built. The count is compared with the warning threshold.
                        NumeroEtichette += EtichettaArticolo.Qta

                    Catch ex As Exception
                        Errori += 1
                        MyLog.SystemError("ArticoliManager", "Errore nella stampa dei Barcode per l'articolo:" & EtichettaArticolo.IDArticolo, ex)
                    End Try
                End If
            Next

            If Testo.Count > 0 Then
                Dim ConfermaEtichette As Boolean = False

                Dim sogliaEtichette = CFGManager.SogliaAvvisoStampaEtichette
                ' With a threshold of 100 and two entries of Qta 60, the count is 120, so the user
                ' is asked. Answering No discards the whole batch.
                If NumeroEtichette > sogliaEtichette Then
                    Dim messaggio As String
                    messaggio = "Attenzione si stanno stampando " & NumeroEtichette.ToString & " etichette." & vbCrLf & "Si vuole procedere?"
                    If System.Windows.Forms.MessageBox.Show(messaggio, "Conrferma etichette", Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Question) = DialogResult.Yes Then
                        ConfermaEtichette = True
                    End If
                Else
                    ConfermaEtichette = True
                End If

                If ConfermaEtichette Then
                    ' All collected text goes to the named printer in one call.
                    Functions.StampaTestoEtichette(Testo, nomeStampante)
                End If

            End If


            If Errori > 0 Then
                ' Errors are reported even when printing was declined or nothing was printed. The
                ' whole block is skipped when elenco is empty.
                frmMsgBox.MostraMessaggio("Errore nella stampa di (" & Errori.ToString() & ") Barcode." & vbCr & "Controllare i log tecnici per sapere che articoli non sono stati generati", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End If
        End If

    End Sub


End Class
End Namespace
