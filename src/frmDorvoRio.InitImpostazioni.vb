' Builds the main form's parameterized article and stock queries, opens the fiscal cash register,
' and checks that the shop, season and register settings are complete before work starts. Init
' creates every command once and calls ImpostaCassa last, so the serial port and the virtual
' register are set up only after all commands exist. Only the article-status parameter gets a
' value here; the search and shop parameters are left for the code that runs each command.
' VerificaImpostazioniGenerali chains VerificaNegozioImpostato, VerificaStagioneImpostata and the
' register check, and uses GeneraNegozio and the settings dialog to fill gaps;
' VerificaStagioneImpostata also writes the form's current-season fields. segnalaErrore and
' VisualizzaLogUtente give the user sound, message and log feedback.
Imports DorvoRio.Manager

Partial Public Class frmDorvoRio
    Inherits System.Windows.Forms.Form

    Private Sub Init()

        ' Barcode lookup that returns the article ID and code. It uses LIKE, so a '%' in @Codice
        ' gives a partial match and a plain value works as an exact match.
        cmdCercaInBarcode = MyCastDB.NuovoCommand("SELECT Bc.IDArticolo, Ar.Articolo " & _
                                                  "FROM Barcode AS Bc INNER JOIN Articolo AS Ar ON Bc.idArticolo= Ar.IDArticolo " & _
                                                  "WHERE Bc.Barcode LIKE @Codice AND Ar.Stato = @StatoArticolo")
        cmdCercaInBarcode.Parameters.Add(MyCastDB.NuovoParametro("@Codice", MyCastDB.tipiDati.Testo, 50))
        cmdCercaInBarcode.Parameters.Add(MyCastDB.NuovoParametro("@StatoArticolo", MyCastDB.tipiDati.Testo, 10))
        cmdCercaInBarcode.Parameters("@StatoArticolo").Value = DorvoRio.Manager.ArticoliManager.Articolo.StatoArticolo2String(ArticoliManager.Articolo.StatoArticolo.Visibile)

        ' The text comes from initCmdSelezioneBarcodeCommandText, and the three parameters added
        ' below must match the names that text uses.
        cmdSelezionaBarcode = MyCastDB.NuovoCommand
        cmdSelezionaBarcode.CommandText = initCmdSelezionaBarcodeCommandText()
        cmdSelezionaBarcode.Parameters.Add(MyCastDB.NuovoParametro("@Codice", MyCastDB.tipiDati.Testo, 50))
        cmdSelezionaBarcode.Parameters.Add(MyCastDB.NuovoParametro("@StatoArticolo", MyCastDB.tipiDati.Testo, 10))
        cmdSelezionaBarcode.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
        cmdSelezionaBarcode.Parameters("@StatoArticolo").Value = DorvoRio.Manager.ArticoliManager.Articolo.StatoArticolo2String(ArticoliManager.Articolo.StatoArticolo.Visibile)


        ' Code search that returns only the IDs of visible articles matching the @Codice pattern,
        ' with no stock figures.
        cmdCercaInArticoli = MyCastDB.NuovoCommand("SELECT IDArticolo FROM Articolo WHERE (Articolo LIKE @codice AND Stato = @StatoArticolo)")
        cmdCercaInArticoli.Parameters.Add(MyCastDB.NuovoParametro("@Codice", MyCastDB.tipiDati.Testo, 50))
        cmdCercaInArticoli.Parameters.Add(MyCastDB.NuovoParametro("@StatoArticolo", MyCastDB.tipiDati.Testo, 10))
        cmdCercaInArticoli.Parameters("@StatoArticolo").Value = DorvoRio.Manager.ArticoliManager.Articolo.StatoArticolo2String(ArticoliManager.Articolo.StatoArticolo.Visibile)

        ' The inner subquery sums GiacenzaTotale per article over shops whose ID matches
        ' @IDNegozio ('%' covers every shop) and that are not disabled; a NULL Disabilitato counts
        ' as enabled. The RIGHT OUTER JOIN keeps articles with no stock rows, and ISNULL turns
        ' their stock into 0. The Doc subquery subtracts the quantities summed from the configured
        ' Tabella_QtaDoc table. Grouping by code and description merges all IDArticolo rows that
        ' share them: stock 3 and 2 with a document quantity of 1 gives 3+2-1 = 4.
        cmdSelezioneArticolo = MyCastDB.NuovoCommand("SELECT " & _
                                                     "Articolo.Articolo, Articolo.Descrizione, " & _
                                                     "(SUM(ISNULL(Giacenza.GiacenzaTotale,0))-sum(coalesce(QtaDoc,0))) AS Giacenza " & _
                                                      "FROM (SELECT Giacenza.IDArticolo, SUM(Giacenza.GiacenzaTotale) AS GiacenzaTotale FROM Giacenza " & _
                                                      "INNER JOIN Negozio ON Negozio.IDNegozio=Giacenza.IDNegozio " & _
                                                      "WHERE Giacenza.IDNegozio LIKE @IDNegozio " & _
                                                            "AND (ISNULL(Negozio.Disabilitato,0)=0) GROUP BY Giacenza.IDArticolo) AS Giacenza " & _
                                                      "RIGHT OUTER JOIN Articolo ON Giacenza.IDArticolo = Articolo.IDArticolo " & _
                                                      " LEFT JOIN (SELECT IDArticolo, SUM(Qta) as QtaDoc FROM " & _
                                                                Manager.CFGManager.Tabella_QtaDoc & _
                                                                " GROUP BY IDArticolo ) as Doc on Articolo.IDArticolo=Doc.IDArticolo " & _
                                                      " WHERE (Articolo LIKE @codice AND Stato = @StatoArticolo) " & _
                                                      "GROUP BY Articolo,Descrizione " & _
                                                      "ORDER BY Articolo,Descrizione ")
        cmdSelezioneArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Codice", MyCastDB.tipiDati.Testo, 50))
        cmdSelezioneArticolo.Parameters.Add(MyCastDB.NuovoParametro("@StatoArticolo", MyCastDB.tipiDati.Testo, 10))
        cmdSelezioneArticolo.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
        cmdSelezioneArticolo.Parameters("@StatoArticolo").Value = DorvoRio.Manager.ArticoliManager.Articolo.StatoArticolo2String(ArticoliManager.Articolo.StatoArticolo.Visibile)

        ' Uses the same stock formula split by size. The LEFT JOIN keeps articles whose size has
        ' no tblTaglia row, with a NULL description, and rows are sorted by tblTaglia.Sequenza
        ' rather than by code.
        cmdSelezioneArticoloTaglia = MyCastDB.NuovoCommand("SELECT " & _
                                                            "Articolo.Articolo,Articolo.Descrizione,Articolo.Taglia," & _
                                                            "tblTaglia.Descrizione AS descTaglia , " & _
                                                            "(SUM(ISNULL(Giacenza.GiacenzaTotale,0))-sum(coalesce(QtaDoc,0))) AS Giacenza " & _
                                                            "FROM (SELECT Giacenza.IDArticolo, SUM(Giacenza.GiacenzaTotale) AS GiacenzaTotale FROM Giacenza  " & _
                                                            "INNER JOIN Negozio ON Negozio.IDNegozio=Giacenza.IDNegozio " & _
                                                            "WHERE (Giacenza.IDNegozio LIKE @IDNegozio) AND (ISNULL(Negozio.Disabilitato,0)=0) GROUP BY Giacenza.IDArticolo) AS Giacenza " & _
                                                            "RIGHT OUTER JOIN Articolo ON Giacenza.IDArticolo = Articolo.IDArticolo " & _
                                                            "LEFT JOIN tblTaglia ON Articolo.Taglia = tblTaglia.Codice " & _
                                                            " LEFT JOIN (SELECT IDArticolo, SUM(Qta) as QtaDoc FROM " & _
                                                                Manager.CFGManager.Tabella_QtaDoc & _
                                                                " GROUP BY IDArticolo ) as Doc on Articolo.IDArticolo=Doc.IDArticolo " & _
                                                            " WHERE (Articolo LIKE @codice AND Stato = @StatoArticolo) " & _
                                                            "GROUP BY " & _
                                                            "Articolo.Articolo,Articolo.Descrizione,Articolo.Taglia,tblTaglia.Descrizione, tblTaglia.Sequenza " & _
                                                            "ORDER BY tblTaglia.Sequenza")
        cmdSelezioneArticoloTaglia.Parameters.Add(MyCastDB.NuovoParametro("@Codice", MyCastDB.tipiDati.Testo, 50))
        cmdSelezioneArticoloTaglia.Parameters.Add(MyCastDB.NuovoParametro("@StatoArticolo", MyCastDB.tipiDati.Testo, 10))
        cmdSelezioneArticoloTaglia.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
        cmdSelezioneArticoloTaglia.Parameters("@StatoArticolo").Value = DorvoRio.Manager.ArticoliManager.Articolo.StatoArticolo2String(ArticoliManager.Articolo.StatoArticolo.Visibile)

        ' Narrows to one exact size and lists the colours. The pattern goes in @Articolo instead
        ' of @Codice, and the Taglia column returns the size description, not the code. Rows are
        ' sorted by size sequence, then colour sequence.
        cmdSelezioneArticoloTagliaColore = MyCastDB.NuovoCommand("SELECT Articolo.Articolo, Articolo.Descrizione, tblTaglia.Descrizione AS Taglia, Articolo.Colore, " & _
                                                                 "tblColore.Descrizione AS descColore, " & _
                                                                 "(SUM(ISNULL(Giacenza.GiacenzaTotale,0))-sum(coalesce(QtaDoc,0))) AS Giacenza " & _
                                                                 "FROM (SELECT Giacenza.IDArticolo, SUM(Giacenza.GiacenzaTotale) AS GiacenzaTotale FROM Giacenza  " & _
                                                                 "INNER JOIN Negozio ON Negozio.IDNegozio=Giacenza.IDNegozio " & _
                                                                 "WHERE (Giacenza.IDNegozio LIKE @IDNegozio) AND (ISNULL(Negozio.Disabilitato,0)=0) GROUP BY Giacenza.IDArticolo) AS Giacenza " & _
                                                                 "RIGHT OUTER JOIN Articolo " & _
                                                                 "ON Giacenza.IDArticolo = Articolo.IDArticolo LEFT OUTER JOIN tblTaglia " & _
                                                                 "ON tblTaglia.Codice = Articolo.Taglia LEFT OUTER JOIN tblColore " & _
                                                                 "ON Articolo.Colore = tblColore.Codice " & _
                                                                 " LEFT JOIN (SELECT IDArticolo, SUM(Qta) as QtaDoc FROM " & _
                                                                 Manager.CFGManager.Tabella_QtaDoc & _
                                                                " GROUP BY IDArticolo ) as Doc on Articolo.IDArticolo=Doc.IDArticolo " & _
                                                                 " WHERE (Articolo.Articolo LIKE @Articolo AND Articolo.Taglia = @Taglia AND Stato = @StatoArticolo) " & _
                                                                 " GROUP BY Articolo.Articolo, Articolo.Descrizione, tblTaglia.Descrizione, Articolo.Colore, " & _
                                                                 "tblColore.Descrizione , tblTaglia.Sequenza,tblColore.Sequenza " & _
                                                                 " ORDER BY tblTaglia.Sequenza, tblColore.Sequenza ")

        cmdSelezioneArticoloTagliaColore.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", MyCastDB.tipiDati.Testo, 50))
        cmdSelezioneArticoloTagliaColore.Parameters.Add(MyCastDB.NuovoParametro("@Taglia", MyCastDB.tipiDati.Testo, 10))
        cmdSelezioneArticoloTagliaColore.Parameters.Add(MyCastDB.NuovoParametro("@StatoArticolo", MyCastDB.tipiDati.Testo, 10))
        cmdSelezioneArticoloTagliaColore.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
        cmdSelezioneArticoloTagliaColore.Parameters("@StatoArticolo").Value = DorvoRio.Manager.ArticoliManager.Articolo.StatoArticolo2String(ArticoliManager.Articolo.StatoArticolo.Visibile)

        ' ChiediDettaglioStagioneArticoli chooses the season column. When it is true, Anno +
        ' Stagione is shown unchanged. When it is false, every 'I' in Stagione becomes 'A' and
        ' then every 'E' becomes 'P' before concatenation. The second If uses the same flag to
        ' build the GROUP BY expression, and the two must stay identical or the server rejects the
        ' ungrouped column. Because IDArticolo is grouped, each article ID gives its own row.
        cmdSelezioneArticoloTagliaColoreStagione = MyCastDB.NuovoCommand("SELECT Articolo.Articolo, Articolo.Descrizione, tblTaglia.Descrizione AS Taglia, Articolo.Colore, " & _
                                                                         "tblColore.Descrizione AS descColore," & _
                                                                         If(DorvoRio.Manager.CFGManager.ChiediDettaglioStagioneArticoli, " Articolo.Anno + Articolo.Stagione AS Stagione, ", "Articolo.Anno + REPLACE(REPLACE(Articolo.Stagione,'I','A'),'E','P')AS Stagione,") & _
                                                                         " Articolo.Prezzo, Articolo.IDArticolo, (SUM(ISNULL(Giacenza.GiacenzaTotale,0))-sum(coalesce(QtaDoc,0))) AS Giacenza " & _
                                                                         " FROM (SELECT Giacenza.IDArticolo, SUM(Giacenza.GiacenzaTotale) AS GiacenzaTotale FROM Giacenza  " & _
                                                                         "INNER JOIN Negozio ON Negozio.IDNegozio=Giacenza.IDNegozio " & _
                                                                         "WHERE (Giacenza.IDNegozio LIKE @IDNegozio) AND (ISNULL(Negozio.Disabilitato,0)=0) GROUP BY Giacenza.IDArticolo) AS Giacenza " & _
                                                                         "RIGHT OUTER JOIN Articolo " & _
                                                                         "ON Giacenza.IDArticolo = Articolo.IDArticolo LEFT OUTER JOIN tblTaglia " & _
                                                                         " ON tblTaglia.Codice = Articolo.Taglia LEFT OUTER JOIN tblColore " & _
                                                                         "ON Articolo.Colore = tblColore.Codice " & _
                                                                         " LEFT JOIN (SELECT IDArticolo, SUM(Qta) as QtaDoc FROM " & _
                                                                         Manager.CFGManager.Tabella_QtaDoc & _
                                                                        " GROUP BY IDArticolo ) as Doc on Articolo.IDArticolo=Doc.IDArticolo " & _
                                                                         " WHERE (Articolo.Articolo LIKE @Articolo AND Articolo.Taglia = @Taglia AND Articolo.Colore = @Colore AND Stato = @StatoArticolo) " & _
                                                                         " GROUP BY Articolo.Articolo, Articolo.Descrizione, tblTaglia.Descrizione, Articolo.Colore, tblColore.Descrizione," & _
                                                                         If(DorvoRio.Manager.CFGManager.ChiediDettaglioStagioneArticoli, " Articolo.Anno + Articolo.Stagione,", " Articolo.Anno+REPLACE(REPLACE(Articolo.Stagione,'I','A'),'E','P'),") & _
                                                                         " Articolo.Prezzo, Articolo.IDArticolo,tblTaglia.Sequenza, tblColore.Sequenza " & _
                                                                         " ORDER BY tblTaglia.Sequenza, tblColore.Sequenza")
        cmdSelezioneArticoloTagliaColoreStagione.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", MyCastDB.tipiDati.Testo, 50))
        cmdSelezioneArticoloTagliaColoreStagione.Parameters.Add(MyCastDB.NuovoParametro("@Taglia", MyCastDB.tipiDati.Testo, 10))
        cmdSelezioneArticoloTagliaColoreStagione.Parameters.Add(MyCastDB.NuovoParametro("@Colore", MyCastDB.tipiDati.Testo, 10))
        cmdSelezioneArticoloTagliaColoreStagione.Parameters.Add(MyCastDB.NuovoParametro("@StatoArticolo", MyCastDB.tipiDati.Testo, 10))
        cmdSelezioneArticoloTagliaColoreStagione.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
        cmdSelezioneArticoloTagliaColoreStagione.Parameters("@StatoArticolo").Value = DorvoRio.Manager.ArticoliManager.Articolo.StatoArticolo2String(ArticoliManager.Articolo.StatoArticolo.Visibile)

        ' Works like the season query, without the season and IDArticolo. Because Prezzo is
        ' grouped, variants with the same size and colour but different prices come out as
        ' separate rows.
        cmdSelezioneArticoloTagliaColorePrezzo = MyCastDB.NuovoCommand("SELECT Articolo.Articolo, " & _
                                                                       "Articolo.Descrizione, tblTaglia.Descrizione AS Taglia, Articolo.Colore, " & _
                                                                       "tblColore.Descrizione AS descColore, Articolo.Prezzo, " & _
                                                                       " (SUM(ISNULL(Giacenza.GiacenzaTotale,0))-sum(coalesce(QtaDoc,0))) AS Giacenza " & _
                                                                       " FROM (SELECT Giacenza.IDArticolo, SUM(Giacenza.GiacenzaTotale) AS GiacenzaTotale FROM Giacenza  " & _
                                                                       "INNER JOIN Negozio ON Negozio.IDNegozio=Giacenza.IDNegozio " & _
                                                                       "WHERE (Giacenza.IDNegozio LIKE @IDNegozio) AND (ISNULL(Negozio.Disabilitato,0)=0) GROUP BY Giacenza.IDArticolo) AS Giacenza " & _
                                                                       "RIGHT OUTER JOIN Articolo " & _
                                                                       "ON Giacenza.IDArticolo = Articolo.IDArticolo LEFT OUTER JOIN tblTaglia " & _
                                                                       " ON tblTaglia.Codice = Articolo.Taglia LEFT OUTER JOIN tblColore " & _
                                                                       "ON Articolo.Colore = tblColore.Codice " & _
                                                                       " LEFT JOIN (SELECT IDArticolo, SUM(Qta) as QtaDoc FROM " & _
                                                                       Manager.CFGManager.Tabella_QtaDoc & _
                                                                       " GROUP BY IDArticolo ) as Doc on Articolo.IDArticolo=Doc.IDArticolo " & _
                                                                       " WHERE (Articolo.Articolo LIKE @Articolo AND Articolo.Taglia = @Taglia AND Articolo.Colore = @Colore AND Stato = @StatoArticolo) " & _
                                                                       " GROUP BY Articolo.Articolo, Articolo.Descrizione, tblTaglia.Descrizione, Articolo.Colore, tblColore.Descrizione, Articolo.Prezzo, tblTaglia.Sequenza, tblColore.Sequenza " & _
                                                                       " ORDER BY tblTaglia.Sequenza, tblColore.Sequenza")
        cmdSelezioneArticoloTagliaColorePrezzo.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", MyCastDB.tipiDati.Testo, 50))
        cmdSelezioneArticoloTagliaColorePrezzo.Parameters.Add(MyCastDB.NuovoParametro("@Taglia", MyCastDB.tipiDati.Testo, 10))
        cmdSelezioneArticoloTagliaColorePrezzo.Parameters.Add(MyCastDB.NuovoParametro("@Colore", MyCastDB.tipiDati.Testo, 10))
        cmdSelezioneArticoloTagliaColorePrezzo.Parameters.Add(MyCastDB.NuovoParametro("@StatoArticolo", MyCastDB.tipiDati.Testo, 10))
        cmdSelezioneArticoloTagliaColorePrezzo.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
        cmdSelezioneArticoloTagliaColorePrezzo.Parameters("@StatoArticolo").Value = DorvoRio.Manager.ArticoliManager.Articolo.StatoArticolo2String(ArticoliManager.Articolo.StatoArticolo.Visibile)

        ' Runs after every command has been built. Register setup errors are logged inside
        ' ImpostaCassa and do not stop Init.
        ImpostaCassa()

    End Sub

    ''' <summary>
    ''' Opens a serial port only for the SERIALE_XONXOFF register type, then always fixes the
    ''' virtual fiscal register's settings, whatever the register type.
    ''' </summary>
    Private Sub ImpostaCassa()

        'se questa workstation prevede una cassa fiscale, la inizializza
        If (DorvoRio.Manager.CFGManager.TipoCassa = DorvoRio.Manager.CassaManager.TipoCassa.SERIALE_XONXOFF) Then
            ' The outer Try catches failures in building or configuring the port, such as a bad
            ' configured value. The inner Try catches only the Open failure. Both are logged and
            ' swallowed, so the virtual register below is still initialized.
            Try
                ' crea l'oggetto
                portaSeriale = New System.IO.Ports.SerialPort(
                        "COM" & CFGManager.COMPorta, CFGManager.COMVelocita, System.IO.Ports.Parity.None,
                        CFGManager.COMDataBits, System.IO.Ports.StopBits.One)
                portaSeriale.WriteTimeout = CFGManager.TimeoutConnessioneCassa

                ' A value of 0 disables handshaking. 1 and any other value select XOn/XOff, so an
                ' unexpected setting falls back to XOn/XOff.
                Select Case CFGManager.HandShakeCOM
                    Case 0
                        portaSeriale.Handshake = System.IO.Ports.Handshake.None
                    Case 1
                        portaSeriale.Handshake = System.IO.Ports.Handshake.XOnXOff
                    Case Else
                        portaSeriale.Handshake = System.IO.Ports.Handshake.XOnXOff
                End Select


                Try
                    ' apre la porta seriale
                    portaSeriale.Open()
                Catch ex As Exception
                    fendalia.common.MyLog.SystemError("frmDorvoRio.ImpostaCassa", "Errore nell'apertura della cassa fiscale XON/XOFF", ex)
                End Try
            Catch ex As Exception
                fendalia.common.MyLog.SystemError("frmDorvoRio.ImpostaCassa", "Errore nelle impostazioni della cassa fiscale XON/XOFF", ex)
            End Try
        End If

        'inizializza la cassa fiscale virtuale
        Dim Cassa = DorvoRio.Manager.CassaManager.GetCassaFiscale(True)
        Cassa.CorreggiImpostazioni()

    End Sub

    ''' <summary>
    ''' Always plays the Hand system sound. A modal OK message is shown only when testo is not
    ''' Nothing and not blank after trimming. Any failure is logged and not rethrown, so callers
    ''' never see an exception from here.
    ''' </summary>
    Public Sub segnalaErrore(Optional ByVal testo As String = Nothing)
        Try
            My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Hand)
            If Not testo Is Nothing AndAlso testo.Trim <> String.Empty Then
                frmMsgBox.MostraMessaggio(testo, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End If
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmDorvoRio.segnalaErrore", "Errore in segnalazione errore ", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Checks shop, season and register in that order and stops at the first incomplete one. An
    ''' operator gets a message and False. Other users get the settings dialog, whose OK result
    ''' becomes the return value without rechecking the later settings. Returns True only when all
    ''' three pass. Any exception is logged and gives False.
    ''' </summary>
    Private Function VerificaImpostazioniGenerali() As Boolean
        Try
            ' Processes pending window messages so the form is drawn before any modal dialog
            ' opens.
            Application.DoEvents()
            If Not VerificaNegozioImpostato(CFGManager.IDNegozio) Then
                If DorvoRio.fendalia.common.CurrentUser.GetInstance.Tipo = DorvoRio.fendalia.common.CurrentUser.TipoUtente.operatore Then
                    frmMsgBox.MostraMessaggio("Impostazione Negozio non complete. Accedere come utente con diritti di amministratore per impostare i campi necessari.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                    Return False
                End If

                ' Used only to check whether any shop exists. ListaNegozi is called a second time
                ' for the Count test.
                Dim GestoreNegozio As New DorvoRio.Manager.NegoziManager
                'controllo se è presente almeno un negozio
                If GestoreNegozio.ListaNegozi(False, False) Is Nothing OrElse GestoreNegozio.ListaNegozi(False, False).Count = 0 Then

                    'non c'è nessun negozio oltre il server
                    'quindi se non sono sul server devo prima inserire il negozio del server
                    'poi posso inserire il negozio locale
                    If (CFGManager.IDNegozio.ToUpper = "SERVER") Then
                        If (DorvoRio.fendalia.common.CurrentUser.GetInstance.Tipo = DorvoRio.fendalia.common.CurrentUser.TipoUtente.amministratore) Then
                            Dim nuovoNegozio As String = GeneraNegozio("", 0, "", "", "", "", "", "")
                            ' Comparing a string to Nothing is also true for an empty string, so a
                            ' blank ID counts as cancelled. The setting is overwritten only with a
                            ' non-blank ID.
                            If nuovoNegozio = Nothing Then
                                Return False
                            End If
                            CFGManager.IDNegozio = nuovoNegozio
                        Else
                            Return False
                        End If
                    Else
                        ' A client workstation opens the new-shop form pre-filled with its
                        ' configured ID and stores whatever ID the form confirms.
                        Dim nuovoNegozio As String = GeneraNegozio(CFGManager.IDNegozio, 0, "", "", "", "", "", "")
                        If nuovoNegozio = Nothing Then
                            Return False
                        End If
                        CFGManager.IDNegozio = nuovoNegozio
                    End If

                End If
                GestoreNegozio = Nothing

                ' Reached whether or not a shop was just created. The yellow background points the
                ' user at the shop field. The dialog's OK alone decides the result.
                frmImpostazioni.cmbIDNegozio.BackColor = Color.Yellow
                frmImpostazioni.ShowDialog(Me)
                If frmImpostazioni.DialogResult = Windows.Forms.DialogResult.OK Then
                    Return True
                Else
                    Return False
                End If
            End If

            ' A season string too short or with no matching entry sends a non-operator to the
            ' settings dialog. Its OK returns True without running the register check below.
            If Not VerificaStagioneImpostata(CFGManager.StagioneCorrente) Then
                If DorvoRio.fendalia.common.CurrentUser.GetInstance.Tipo = DorvoRio.fendalia.common.CurrentUser.TipoUtente.operatore Then
                    frmMsgBox.MostraMessaggio("Impostazione Stagione non completa. Accedere come utente con diritti di amministratore per impostare i campi necessari.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                    Return False
                End If
                frmImpostazioni.ShowDialog(Me)
                If frmImpostazioni.DialogResult = Windows.Forms.DialogResult.OK Then
                    Return True
                Else
                    Return False
                End If
            End If

            ' Applies only in CLIENT mode, case-insensitive, where a CassaPredefinita of 0 means
            ' no default register is set.
            If CFGManager.Modalita.ToUpper = "CLIENT" AndAlso CFGManager.CassaPredefinita = 0 Then
                If DorvoRio.fendalia.common.CurrentUser.GetInstance.Tipo = DorvoRio.fendalia.common.CurrentUser.TipoUtente.operatore Then
                    frmMsgBox.MostraMessaggio("Impostazione Cassa non complete. Accedere come utente con diritti di amministratore per impostare i campi necessari.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                    Return False
                End If
                frmImpostazioni.ShowDialog(Me)
                If frmImpostazioni.DialogResult = Windows.Forms.DialogResult.OK Then
                    Return True
                Else
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmDorvoRio.VerificaImpostazioniGenerali", "Errore nella verifica delle impostazioni generali", ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' In SERVER mode the literal "SERVER" (any case) is accepted as is. In any other mode "SERVER"
    ''' is rejected. Every other value must be non-blank and found by leggiNegozio. A Nothing
    ''' argument throws inside the Try and gives False, and all errors give False without being
    ''' logged.
    ''' </summary>
    Public Function VerificaNegozioImpostato(ByVal Negozio As String) As Boolean
        Dim gstN As New DorvoRio.Manager.NegoziManager
        Try
            If CFGManager.Modalita.ToUpper = "SERVER" Then
                If Negozio.ToUpper = "SERVER" Then
                    Return True
                ElseIf Negozio.Trim.Length = 0 OrElse gstN.leggiNegozio(Negozio) Is Nothing Then
                    Return False
                End If

                Return True

            Else
                If Negozio.ToUpper = "SERVER" Then
                    Return False
                ElseIf Negozio.Trim.Length = 0 OrElse gstN.leggiNegozio(Negozio) Is Nothing Then
                    Return False
                End If

                Return True

            End If
        Catch ex As Exception
            Return False
        Finally
            gstN = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Expects a 2-character season code followed by a 4-character year, for example "AB2023". On
    ''' success it sets stagioneCorrente to "AB" and annostagioneCorrente to "2023". A string
    ''' shorter than 6 gives False. There is no Catch, so a Nothing argument or a failing leggi
    ''' propagates to the caller after the Finally.
    ''' </summary>
    Public Function VerificaStagioneImpostata(ByVal Stagione As String) As Boolean
        Dim gst As New fendalia.common.DesvarManager
        Dim Lista As List(Of fendalia.common.DesvarManager.DesVar)
        Try

            Dim anno As Integer

            If Stagione.Length < 6 Then Return False

            Lista = gst.leggi("STAGIONECOMM", "")
            For Each LST In Lista
                ' Unless DisabilitaStagione is set, STAGIONECOMM entries whose code differs from
                ' the first two characters are skipped. When it is set, any entry matches, but the
                ' list still needs at least one entry or the result is False.
                If Not CFGManager.DisabilitaStagione AndAlso Not Stagione.Substring(0, 2) = LST.Codice Then Continue For
                anno = 0
                ' The year does not depend on the entry, so a non-numeric or zero year fails every
                ' iteration and the function returns False.
                Integer.TryParse(Stagione.Substring(2, 4), anno)
                If anno > 0 Then
                    stagioneCorrente = Stagione.Substring(0, 2)
                    annostagioneCorrente = anno.ToString
                    Return True
                End If
            Next

            Return False

        Finally
            Lista = Nothing
            gst = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Returns Negozio.IDNegozio from the dialog when it is confirmed, and Nothing on cancel or on any
    ''' error, which is logged.
    ''' </summary>
    Public Function GeneraNegozio(ByVal IDNegozio As String, _
                                  ByVal IDCliente As Long, _
                                  ByVal Descrizione As String, _
                                  ByVal Indirizzo As String, _
                                  ByVal Citta As String, _
                                  ByVal CAP As String, _
                                  ByVal Provincia As String, _
                                  ByVal Paese As String) As String
        Dim gst As New DorvoRio.Manager.ClientiManager
        Try

            ' Using disposes the form on leaving the block, so the confirmed ID must be read
            ' inside it. Closing without OK falls through to Nothing.
            Using frmNuovoNeg As New frmNuovoNegozio(IDNegozio, Nothing, Descrizione, Indirizzo, Citta, CAP, Provincia, Paese)

                frmNuovoNeg.ShowDialog(Me)
                If frmNuovoNeg.DialogResult = Windows.Forms.DialogResult.OK Then
                    Return frmNuovoNeg.Negozio.IDNegozio
                End If
            End Using

            Return Nothing

        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmDorvoRio", "Errore in GeneraNegozio", ex)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Lists LogUtente rows dated on or after Data in a modal dialog, then reloads GridEXLog.
    ''' Returns True only when at least one row was shown. No rows or any exception gives False, and
    ''' exceptions are not logged.
    ''' </summary>
    Public Function VisualizzaLogUtente(ByVal Data As Date, Optional ByVal Titolo As String = "LOG REGISTRATI", Optional Chiamante As String = Nothing) As Boolean

        'crea la stringa di selezione dei record da visualizzare
        ' con data successiva o uguale alla data passata come argomento
        Dim cmd As Data.Common.DbCommand = MyCastDB.NuovoCommand("SELECT Data, Livello, Messaggio FROM LogUtente WHERE ((Data >= @Data) AND (Chiamante LIKE @Chiamante))")
        Dim dtMyLog As New Data.DataTable("MyLog")
        Dim da As Data.Common.DbDataAdapter = MyCastDB.NuovoDataAdapter(cmd)

        Try

            cmd.Parameters.Add(MyCastDB.NuovoParametro("@Data", MyCastDB.tipiDati.Data, 50))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@Chiamante", MyCastDB.tipiDati.Testo, 255))
            cmd.Parameters("@Data").Value = Data

            If (Chiamante IsNot Nothing) Then
                ' Callers are matched with LIKE on a pattern that starts with the process ID. With
                ' IDProcesso "P1" and Chiamante "Vendita" the pattern is "P1%Vendita%". Without
                ' Chiamante it is "P1%", which takes every caller of the process.
                cmd.Parameters("@Chiamante").Value = CFGManager.IDProcesso & "%" & Chiamante & "%"
            Else
                cmd.Parameters("@Chiamante").Value = CFGManager.IDProcesso & "%"
            End If

            ' The connection is opened and attached to the command before Fill, and Using closes
            ' it even when the dialog or the reload throws.
            Using connessione = fendalia.common.SQLDatabase.getNewOpenConnection()

                cmd.Connection = connessione

                da.Fill(dtMyLog)

                If dtMyLog.Rows.Count > 0 Then

                    Dim dlgLog As New MyLogDialog(dtMyLog, Titolo)
                    dlgLog.ShowDialog(Me)
                    ' The grid is refreshed only after the dialog closes, and only when rows were
                    ' found.
                    GridEXLog.DataSource = CaricaLog()
                    GridEXLog.Refresh()
                    Return True

                End If

            End Using

            Return False

        Catch ex As Exception
            Return False
        End Try

    End Function

End Class
