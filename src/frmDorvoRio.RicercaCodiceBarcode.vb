' Resolves a typed article code or barcode to a single article ID. A prefix lookup succeeds at
' once when it finds exactly one match; otherwise a chain of modal SelectDialog pickers (article,
' size, colour, then season or price) runs, built on command objects held by the form.
' RicercaArticoloPerCodice and RicercaArticoloPerBarcode fill a temporary table from the grid
' before searching and empty it in Finally on every exit. When the user picks by code, size,
' colour and price rather than by ID, getIDArticolo turns that choice into one ID, preferring
' stocked articles. On success the methods return an ID or code, and NESSUNA_SELEZIONE when a
' dialog is cancelled; Nothing means no article matched or an error was logged.
Imports DorvoRio.PuntoCassa
Imports System.Data.Common
Imports System.Collections.Generic
Imports Janus.Windows.GridEX
Imports DorvoRio.Manager
Imports DorvoRio.Manager.LockManager
Imports DorvoRio.Manager.ArticoliManager
Imports DorvoRio.Manager.ClientiManager
Imports DorvoRio.Manager.ListiniManager
Imports DorvoRio.Manager.CreditoManager
Imports DorvoRio.Manager.NegoziManager
Imports DorvoRio.Manager.ScontrinoManager
Imports DorvoRio.fendalia.common
Imports System.Security.Cryptography

Partial Public Class frmDorvoRio
    Inherits Form

    ' RICERCA ARTICOLO '


    ' RICERCA BARCODE '


#Region "***RICERCA ARTICOLO DATABASE"

    ''' <summary>
    ''' Returns the IDArticolo for a code prefix. A single prefix match is returned at once and no
    ''' rows give Nothing. Several matches lead to the picker cascade, whose shape depends on
    ''' CFGManager.DisabilitaTagliaColore and ChiediStagioneArticoli. When a picker returns an
    ''' ArticoloReso, it is handed back through mioArtReso.
    ''' </summary>
    Private Function RicercaArticoloPerCodice(ByRef grdApp As GridEX, Optional ByVal Articolo As String = "", Optional ByVal strBarcode As String = "", Optional ByVal cercaResi As Boolean = False, Optional ByVal IDNegozio As String = "%", Optional ByVal sqlSoloQuestiArticoli As String = "", Optional ByRef mioArtReso As ArticoloReso = Nothing) As String

        Dim dr As DbDataReader = Nothing
        Dim IDArticolo As String = Nothing
        Dim Taglia As String = ""
        Dim Colore As String = ""
        Dim filtroArticoli As String = ""

        Try
            ' Carica tabella temporanea con logica FIFO
            CreaTabellaTemporanea()
            ' The table is filled from grdApp before any query or dialog runs. The Finally block
            ' empties it on every exit, including the early returns below.
            CaricaTabellaTemporanea(grdApp)

            ' sqlSoloQuestiArticoli is pasted in as raw SQL, so it must be a valid boolean
            ' expression over Articolo columns. The parentheses keep an OR inside it from escaping
            ' the surrounding AND.
            If sqlSoloQuestiArticoli IsNot Nothing AndAlso sqlSoloQuestiArticoli.Trim <> "" Then
                filtroArticoli = " AND (" + sqlSoloQuestiArticoli + ")"
            End If

            ' This replaces the CommandText of the shared command object, and the text stays on it
            ' afterwards. ricercaCodiceArticolo runs this command without setting any text of its
            ' own, so it uses whatever text is current, filter included.
            cmdCercaInArticoli.CommandText = "SELECT IDArticolo FROM Articolo WHERE (Articolo LIKE @codice AND Stato = @StatoArticolo " & filtroArticoli & ")"

            ' Prefix match: with the value "AB1", codes "AB1", "AB10" and "AB1X" all match. If two
            ' of them exist, the search is ambiguous and goes to the dialogs even when an exact
            ' "AB1" is among them.
            cmdCercaInArticoli.Parameters("@Codice").Value = Articolo & "%"

            Using cnn = fendalia.common.SQLDatabase.getNewOpenConnection
            cmdCercaInArticoli.Connection = cnn
            dr = cmdCercaInArticoli.ExecuteReader()

            ' Reads at most two rows. If a second row exists, the first ID is discarded, because
            ' only a unique match may skip the dialogs.
            If dr.HasRows Then
                dr.Read()
                IDArticolo = dr("IDArticolo").ToString
                If dr.Read Then
                    IDArticolo = Nothing
                End If
            Else
                ' No match at all returns Nothing. The Using block still disposes the connection,
                ' and Finally closes the reader.
                Return Nothing
            End If
            dr.Close()
            End Using
            dr = Nothing

            If IDArticolo IsNot Nothing Then
                Return IDArticolo

            End If

            ' With size and colour disabled, every query below pins Taglia and Colore to the
            ' configured defaults, so the user only chooses the season or the price.
            If CFGManager.DisabilitaTagliaColore Then

                If CFGManager.ChiediStagioneArticoli Then

                    ' Giacenza is store stock, summed over the shops matching @IDNegozio, minus
                    ' the summed Qta in the table named by CFGManager.Tabella_QtaDoc. For example,
                    ' 5 in stock and 2 in that table show as 3. Articles with no stock rows still
                    ' appear through the RIGHT OUTER JOIN, with stock counted as 0.
                    cmdSelezioneArticoloTagliaColoreStagione.CommandText = _
                    "SELECT Articolo.Articolo, Articolo.Descrizione, tblTaglia.Descrizione AS Taglia, tblColore.Descrizione AS Colore, " & _
                    "Articolo.Anno + Articolo.Stagione AS Stagione, Articolo.Prezzo, Articolo.IDArticolo, " & _
                    "(SUM(ISNULL(Giacenza.GiacenzaTotale,0))-sum(coalesce(QtaDoc,0))) AS Giacenza " & _
                    " FROM (SELECT Giacenza.IDArticolo, SUM(Giacenza.GiacenzaTotale) AS GiacenzaTotale FROM Giacenza WHERE Giacenza.IDNegozio LIKE @IDNegozio GROUP BY Giacenza.IDArticolo) AS Giacenza " & _
                    "RIGHT OUTER JOIN Articolo ON Giacenza.IDArticolo = Articolo.IDArticolo " & _
                            "LEFT OUTER JOIN tblTaglia  ON tblTaglia.Codice = Articolo.Taglia" & _
                    " LEFT OUTER JOIN tblColore ON Articolo.Colore = tblColore.Codice  LEFT JOIN (SELECT IDArticolo, SUM(Qta) as QtaDoc FROM " & CFGManager.Tabella_QtaDoc & " GROUP BY IDArticolo ) as Doc on Articolo.IDArticolo=Doc.IDArticolo " & _
                    " WHERE (Articolo.Articolo LIKE @Articolo AND Articolo.Taglia = @Taglia AND Articolo.Colore = @Colore AND Stato = @StatoArticolo " + filtroArticoli + ") " & _
                    " GROUP BY Articolo.Articolo, Articolo.Descrizione, tblTaglia.Descrizione, tblColore.Descrizione, Articolo.Anno+ Articolo.Stagione, " & _
                    "Articolo.Prezzo, Articolo.IDArticolo,tblTaglia.Sequenza, tblColore.Sequenza " & _
                    " ORDER BY tblTaglia.Sequenza, tblColore.Sequenza"
                    ' The prefix is kept here, so this dialog lists every season row of every code
                    ' that matched the first lookup.
                    cmdSelezioneArticoloTagliaColoreStagione.Parameters.Item("@Articolo").Value = Articolo + "%"

                    cmdSelezioneArticoloTagliaColoreStagione.Parameters.Item("@Taglia").Value = CFGManager.TagliaDefault
                    cmdSelezioneArticoloTagliaColoreStagione.Parameters.Item("@Colore").Value = CFGManager.ColoreDefault

                    cmdSelezioneArticoloTagliaColoreStagione.Parameters.Item("@IDnegozio").Value = IDNegozio


                    ' The extra query selects the IDs with this exact code and the default size
                    ' and colour. Single quotes are doubled so that each value stays inside its
                    ' SQL string literal.
                    Me.frmSelezionaDati = New SelectDialog(Me.cmdSelezioneArticoloTagliaColoreStagione, Me.VisibleColsArticoloTagliaColoreStagione, False, strBarcode, "SELECT IDArticolo FROM Articolo WHERE Articolo='" & Replace(Articolo, "'", "''") & "' AND Taglia = '" & Replace(CFGManager.TagliaDefault, "'", "''") & "' AND Colore = '" & Replace(CFGManager.ColoreDefault, "'", "''") & "' ", cercaResi, "Seleziona Stagione Articolo", IDNegozio, True, Not CFGManager.BeepSuRichiestaTagliaColore, True)
                    Me.frmSelezionaDati.ShowDialog(Me)

                    ' On OK the dialog has already chosen a concrete ID, so no price lookup is
                    ' needed.
                    If Me.frmSelezionaDati.DialogResult = Windows.Forms.DialogResult.OK Then
                        mioArtReso = Me.frmSelezionaDati.ArticoloReso
                        Return Me.frmSelezionaDati.IDArticoloSelezionato
                    Else
                        Return NESSUNA_SELEZIONE
                    End If
                Else

                    ' Without seasons, rows are grouped per code and description, so each code
                    ' appears once with its total net stock. The exact ID is resolved later from
                    ' the price.
                    cmdSelezioneArticoloTagliaColore.CommandText = _
                    "SELECT Articolo.Articolo, Articolo.Descrizione, tblTaglia.Descrizione AS Taglia, tblColore.Descrizione AS Colore, " & _
                    "(SUM(ISNULL(Giacenza.GiacenzaTotale,0))-sum(coalesce(QtaDoc,0)))  AS Giacenza" & _
                    " FROM (SELECT Giacenza.IDArticolo, SUM(Giacenza.GiacenzaTotale) AS GiacenzaTotale FROM Giacenza WHERE Giacenza.IDNegozio LIKE @IDNegozio GROUP BY Giacenza.IDArticolo) AS Giacenza " & _
                    "RIGHT OUTER JOIN Articolo ON Giacenza.IDArticolo = Articolo.IDArticolo " & _
                            "LEFT OUTER JOIN tblTaglia ON tblTaglia.Codice = Articolo.Taglia" & _
                    " LEFT OUTER JOIN tblColore ON Articolo.Colore = tblColore.Codice  LEFT JOIN (SELECT IDArticolo, SUM(Qta) as QtaDoc FROM " & CFGManager.Tabella_QtaDoc & " GROUP BY IDArticolo ) as Doc on Articolo.IDArticolo=Doc.IDArticolo " & _
                    " WHERE (Articolo.Articolo LIKE @Articolo AND Articolo.Taglia = @Taglia AND Stato = @StatoArticolo " + filtroArticoli + ") " & _
                    " GROUP BY Articolo.Articolo, Articolo.Descrizione, tblTaglia.Descrizione , tblColore.Descrizione , tblTaglia.Sequenza,tblColore.Sequenza " & _
                    " ORDER BY tblTaglia.Sequenza, tblColore.Sequenza "


                    cmdSelezioneArticoloTagliaColore.Parameters.Item("@Articolo").Value = Articolo + "%"

                    cmdSelezioneArticoloTagliaColore.Parameters.Item("@Taglia").Value = CFGManager.TagliaDefault

                    cmdSelezioneArticoloTagliaColore.Parameters.Item("@IDnegozio").Value = IDNegozio

                    ' This first dialog picks only the article code. The price dialog that follows
                    ' narrows it to an ID.
                    Me.frmSelezionaDati = New SelectDialog(Me.cmdSelezioneArticoloTagliaColore, Me.VisibleColsArticoloTagliaColore, cercaResi, IDNegozio, CFGManager.BeepSuRichiestaTagliaColore, False, True)
                    Me.frmSelezionaDati.ShowDialog(Me)

                    If Me.frmSelezionaDati.DialogResult = Windows.Forms.DialogResult.OK Then
                        ' From here on Articolo is the exact chosen code, so the price command
                        ' receives it without a trailing "%".
                        Articolo = Me.frmSelezionaDati.ArticoloSelezionato

                        cmdSelezioneArticoloTagliaColorePrezzo.Parameters.Item("@Articolo").Value = Articolo

                        cmdSelezioneArticoloTagliaColorePrezzo.Parameters.Item("@Taglia").Value = CFGManager.TagliaDefault
                        cmdSelezioneArticoloTagliaColorePrezzo.Parameters.Item("@Colore").Value = CFGManager.ColoreDefault


                        cmdSelezioneArticoloTagliaColorePrezzo.Parameters.Item("@IDnegozio").Value = IDNegozio

                        mioArtReso = Me.frmSelezionaDati.ArticoloReso

                        ' Second dialog: the user picks a price for the chosen code, with the
                        ' default size and colour.
                        Me.frmSelezionaDati = New SelectDialog(Me.cmdSelezioneArticoloTagliaColorePrezzo, Me.VisibleColsArticoloTagliaColorePrezzo, cercaResi, IDNegozio, CFGManager.BeepSuRichiestaPrezzo, Not CFGManager.BeepSuRichiestaTagliaColore, True)
                        Me.frmSelezionaDati.ShowDialog(Me)

                        If Me.frmSelezionaDati.DialogResult = Windows.Forms.DialogResult.OK Then

                            Dim prezzo As Decimal = 0
                            Dim out_Prezzo As Decimal = Me.frmSelezionaDati.PrezzoArticoloSelezionato

                            ' The decimal goes through a string and back. If parsing fails, prezzo
                            ' becomes 0, and getIDArticolo then looks for that price.
                            Decimal.TryParse(out_Prezzo.ToString, prezzo)

                            If Me.frmSelezionaDati.ArticoloReso IsNot Nothing Then
                                mioArtReso = Me.frmSelezionaDati.ArticoloReso
                            End If

                            ' Several IDs can share code, size, colour and price. getIDArticolo
                            ' chooses one, preferring stocked, older-season rows.
                            Return getIDArticolo(grdApp, Articolo, CFGManager.TagliaDefault, CFGManager.ColoreDefault, prezzo, IDNegozio)
                        Else
                            Return NESSUNA_SELEZIONE
                        End If


                    Else
                        Return NESSUNA_SELEZIONE

                    End If
                End If

            Else

                ' Full cascade: code, then size, then colour, then season or price. Each step
                ' narrows the next query with the exact value just picked.
                cmdSelezioneArticolo.Parameters.Item("@Codice").Value = Articolo + "%"
                cmdSelezioneArticolo.Parameters.Item("@IDnegozio").Value = IDNegozio
                Me.frmSelezionaDati = New SelectDialog(Me.cmdSelezioneArticolo, Me.VisibleColsArticolo, cercaResi, IDNegozio, False, False, True)
                Me.frmSelezionaDati.ShowDialog(Me)

                ' When a return is being searched for and the user picks it in any dialog, its own
                ' IDArticolo is returned at once and the remaining steps are skipped.
                If cercaResi AndAlso Me.frmSelezionaDati.ArticoloReso IsNot Nothing Then

                    mioArtReso = Me.frmSelezionaDati.ArticoloReso
                    Return Me.frmSelezionaDati.ArticoloReso.IDArticolo

                ElseIf Me.frmSelezionaDati.ArticoloSelezionato IsNot Nothing Then

                    ' Closing the dialog without OK, even with a row highlighted, ends the search
                    ' as cancelled.
                    If Me.frmSelezionaDati.DialogResult = Windows.Forms.DialogResult.OK Then
                        Articolo = Me.frmSelezionaDati.ArticoloSelezionato

                        cmdSelezioneArticoloTaglia.Parameters.Item("@Codice").Value = Articolo
                        cmdSelezioneArticoloTaglia.Parameters.Item("@IDnegozio").Value = IDNegozio

                        Me.frmSelezionaDati = New SelectDialog(Me.cmdSelezioneArticoloTaglia, Me.VisibleColsArticoloTaglia, cercaResi, IDNegozio, CFGManager.BeepSuRichiestaTagliaColore, False, True)
                        Me.frmSelezionaDati.ShowDialog(Me)

                        If cercaResi AndAlso Me.frmSelezionaDati.ArticoloReso IsNot Nothing Then

                            mioArtReso = Me.frmSelezionaDati.ArticoloReso
                            Return Me.frmSelezionaDati.ArticoloReso.IDArticolo

                        ElseIf Me.frmSelezionaDati.DialogResult = Windows.Forms.DialogResult.OK Then

                            ' A dialog closed with OK but no size chosen is treated as cancelled.
                            If Me.frmSelezionaDati.TagliaArticoloSelezionato IsNot Nothing Then

                                Taglia = Me.frmSelezionaDati.TagliaArticoloSelezionato

                                cmdSelezioneArticoloTagliaColore.Parameters.Item("@Articolo").Value = Articolo
                                cmdSelezioneArticoloTagliaColore.Parameters.Item("@Taglia").Value = Taglia

                                cmdSelezioneArticoloTagliaColore.Parameters.Item("@IDnegozio").Value = IDNegozio
                                Me.frmSelezionaDati = New SelectDialog(Me.cmdSelezioneArticoloTagliaColore, Me.VisibleColsArticoloTagliaColore, cercaResi, IDNegozio, CFGManager.BeepSuRichiestaTagliaColore, False, True)
                                Me.frmSelezionaDati.ShowDialog(Me)

                                If cercaResi AndAlso Me.frmSelezionaDati.ArticoloReso IsNot Nothing Then

                                    mioArtReso = Me.frmSelezionaDati.ArticoloReso
                                    Return Me.frmSelezionaDati.ArticoloReso.IDArticolo

                                ElseIf Me.frmSelezionaDati.DialogResult = Windows.Forms.DialogResult.OK Then
                                    Colore = Me.frmSelezionaDati.ColoreArticoloSelezionato

                                    ' Seasons are asked only when ChiediStagioneArticoli is on and
                                    ' DisabilitaStagione is off. Otherwise the price dialog
                                    ' decides.
                                    If CFGManager.ChiediStagioneArticoli AndAlso (Not CFGManager.DisabilitaStagione) Then

                                        cmdSelezioneArticoloTagliaColoreStagione.Parameters.Item("@Articolo").Value = Articolo
                                        cmdSelezioneArticoloTagliaColoreStagione.Parameters.Item("@Taglia").Value = Taglia
                                        cmdSelezioneArticoloTagliaColoreStagione.Parameters.Item("@Colore").Value = Colore

                                        cmdSelezioneArticoloTagliaColoreStagione.Parameters.Item("@IDnegozio").Value = IDNegozio
                                        Me.frmSelezionaDati = New SelectDialog(Me.cmdSelezioneArticoloTagliaColoreStagione, Me.VisibleColsArticoloTagliaColoreStagione, False, strBarcode, "SELECT IDArticolo FROM Articolo WHERE Articolo='" & Replace(Articolo, "'", "''") & "' AND Taglia = '" & Replace(Taglia, "'", "''") & "' AND Colore = '" & Replace(Colore, "'", "''") & "' ", cercaResi, "Seleziona Stagione Articolo", IDNegozio, True, Not CFGManager.BeepSuRichiestaTagliaColore, True)
                                        Me.frmSelezionaDati.ShowDialog(Me)

                                        If Me.frmSelezionaDati.DialogResult = Windows.Forms.DialogResult.OK Then
                                            mioArtReso = Me.frmSelezionaDati.ArticoloReso
                                            Return Me.frmSelezionaDati.IDArticoloSelezionato

                                        Else
                                            Return NESSUNA_SELEZIONE

                                        End If
                                    Else

                                        cmdSelezioneArticoloTagliaColorePrezzo.Parameters.Item("@Articolo").Value = Articolo
                                        cmdSelezioneArticoloTagliaColorePrezzo.Parameters.Item("@Taglia").Value = Taglia
                                        cmdSelezioneArticoloTagliaColorePrezzo.Parameters.Item("@Colore").Value = Colore

                                        cmdSelezioneArticoloTagliaColorePrezzo.Parameters.Item("@IDnegozio").Value = IDNegozio

                                        Me.frmSelezionaDati = New SelectDialog(Me.cmdSelezioneArticoloTagliaColorePrezzo, Me.VisibleColsArticoloTagliaColorePrezzo, cercaResi, IDNegozio, CFGManager.BeepSuRichiestaPrezzo, Not CFGManager.BeepSuRichiestaTagliaColore, True)
                                        Me.frmSelezionaDati.ShowDialog(Me)

                                        If Me.frmSelezionaDati.DialogResult = Windows.Forms.DialogResult.OK Then

                                            Dim prezzo As Decimal = 0
                                            Dim out_Prezzo As Decimal = Me.frmSelezionaDati.PrezzoArticoloSelezionato

                                            ' Same conversion as in the default branch: if the
                                            ' price text fails to parse, the value is 0.
                                            Decimal.TryParse(out_Prezzo.ToString, prezzo)

                                            ' Unlike the default branch, this assignment always
                                            ' overwrites mioArtReso, even with Nothing.
                                            mioArtReso = Me.frmSelezionaDati.ArticoloReso

                                            ' Code, size and colour come from the three dialogs;
                                            ' getIDArticolo picks the ID among the rows at that
                                            ' price.
                                            Return getIDArticolo(grdApp, Articolo, Taglia, Colore, prezzo, IDNegozio)
                                        Else
                                            Return NESSUNA_SELEZIONE
                                        End If
                                    End If
                                Else
                                    Return NESSUNA_SELEZIONE
                                End If
                            Else
                                Return NESSUNA_SELEZIONE

                            End If
                        Else
                            Return NESSUNA_SELEZIONE
                        End If


                    Else
                        Return NESSUNA_SELEZIONE
                    End If
                Else
                    Return NESSUNA_SELEZIONE
                End If
            End If

        Catch ex As Exception

            ' Errors are logged and return Nothing, the same value as "no match", so callers
            ' cannot tell the two apart. Cancellation stays distinct as NESSUNA_SELEZIONE.
            MyLog.SystemError("frmDorvoRio", "Errore in " & "RicercaArticoloPerCodiceArticolo", ex)
            Return Nothing

        Finally

            ' An exception while emptying the table is swallowed, so it can neither hide the
            ' return value nor replace an exception already being handled.
            Try
                SvuotaTabellaTemporanea()
            Catch ex2 As Exception

            End Try

            ' This reader is still open only if an exception was raised between ExecuteReader and
            ' the explicit Close.
            If dr IsNot Nothing Then
                If Not dr.IsClosed Then
                    dr.Close()
                End If
                dr = Nothing
            End If
        End Try

    End Function

    ''' <summary>
    ''' Returns an article code, not an ID. A unique prefix match is turned into its code through an
    ''' Articolo object; otherwise a single article dialog lets the user choose. This method does
    ''' not touch the temporary table.
    ''' </summary>
    Public Function ricercaCodiceArticolo(Optional ByVal Articolo As String = "", Optional ByVal IDNegozio As String = "%") As String

        Dim dr As DbDataReader = Nothing
        Dim IDArticolo As String = Nothing
        Dim Taglia As String = ""
        Dim Colore As String = ""

        Try

            ' No CommandText is set here, so the command runs with the text last assigned, for
            ' example the filtered text from RicercaArticoloPerCodice.
            cmdCercaInArticoli.Parameters("@Codice").Value = Articolo + "%"

            Using cnn = fendalia.common.SQLDatabase.getNewOpenConnection
            cmdCercaInArticoli.Connection = cnn
            dr = cmdCercaInArticoli.ExecuteReader()

            If dr.HasRows Then
                dr.Read()
                ' If the query returns a second row, IDArticolo is reset to Nothing, so only an
                ' unambiguous prefix match skips the dialog.
                IDArticolo = dr("IdArticolo").ToString

                If dr.Read Then
                    IDArticolo = Nothing
                End If
            End If
            dr.Close()
            End Using
            dr = Nothing


            ' Codes are matched by prefix, so the code returned may be longer than the text typed.
            If IDArticolo IsNot Nothing Then
                Return (New Articolo(IDArticolo)).codArticolo
            End If



            cmdSelezioneArticolo.Parameters.Item("@Codice").Value = Articolo & "%"
            cmdSelezioneArticolo.Parameters.Item("@idnegozio").Value = IDNegozio

            ' The third argument is True here, so the dialog always opens with returns allowed,
            ' whatever the caller wants.
            Me.frmSelezionaDati = New SelectDialog(Me.cmdSelezioneArticolo, Me.VisibleColsArticolo, True, IDNegozio, False, False, True)
            Me.frmSelezionaDati.ShowDialog(Me)
            If Me.frmSelezionaDati.DialogResult = Windows.Forms.DialogResult.OK Then

                ' On OK the chosen code is returned as shown in the dialog; no size, colour or
                ' price step follows.
                Return Me.frmSelezionaDati.ArticoloSelezionato

            Else
                Return NESSUNA_SELEZIONE
            End If



        Catch ex As Exception

            MyLog.SystemError("frmDorvoRio", "Errore in " & "RicercaCodiceArticolo", ex)
            ' As in the other searches, an error returns Nothing after logging, while cancellation
            ' returns NESSUNA_SELEZIONE.
            Return Nothing

        Finally

            If dr IsNot Nothing Then
                If Not dr.IsClosed Then
                    dr.Close()
                End If
                dr = Nothing
            End If
        End Try

    End Function

#End Region

#Region "***RICERCA BARCODE DATABASE"

    ''' <summary>
    ''' Finds the article for a barcode prefix. A single match returns its ID directly and no match
    ''' returns Nothing. Several matches open a barcode dialog, and the choice there is either
    ''' returned as an ID or resolved through getIDArticolo, depending on the season settings.
    ''' </summary>
    Private Function RicercaArticoloPerBarcode(ByRef grdApp As GridEX, Optional ByVal Barcode As String = "", Optional ByVal cercaResi As Boolean = False, Optional ByVal IDNegozio As String = Nothing, Optional ByRef mioArtReso As ArticoloReso = Nothing) As String

        Dim dr As DbDataReader = Nothing
        Dim IDArticolo As String = Nothing
        Dim listArticoli As List(Of String) = Nothing
        Dim dlgBarcode As SelectDialog


        Try

            ' Carica tabella temporanea con logica FIFO
            CreaTabellaTemporanea()
            CaricaTabellaTemporanea(grdApp)

            ' Prefix match: a partly scanned or typed barcode can match several barcodes.
            cmdCercaInBarcode.Parameters("@Codice").Value = Barcode + "%"

            Using cnn = fendalia.common.SQLDatabase.getNewOpenConnection
            cmdCercaInBarcode.Connection = cnn
            dr = cmdCercaInBarcode.ExecuteReader()

            If dr.HasRows Then

                listArticoli = New List(Of String)

                ' Collection stops once two IDs are held, which is enough to tell a unique match
                ' from an ambiguous one.
                While dr.Read AndAlso listArticoli.Count < 2

                    listArticoli.Add(dr("IDArticolo").ToString)

                End While

            End If
            dr.Close()
            End Using
            dr = Nothing


            ' listArticoli is created only when the reader has rows, so Nothing here means no
            ' barcode matched.
            If listArticoli Is Nothing Then
                Return Nothing

            End If

            If listArticoli.Count = 1 Then
                Return listArticoli(0)
            End If

            ' The dialog query gets the barcode without "%". The prefix search above may have
            ' matched more barcodes than the dialog lists.
            cmdSelezionaBarcode.Parameters("@IDNegozio").Value = IDNegozio
            cmdSelezionaBarcode.Parameters("@Codice").Value = Barcode
            Dim visibleCols As Boolean()
            ' The season layout adds a column, so the visibility array must match the command
            ' chosen by the dialog.
            If CFGManager.ChiediStagioneArticoli Then
                visibleCols = Me.VisibleColsBarcodeStagione
            Else
                visibleCols = Me.VisibleColsBarcode
            End If
            dlgBarcode = New SelectDialog(Me.cmdSelezionaBarcode, visibleCols, cercaResi, IDNegozio, True, False, True)
            dlgBarcode.ShowDialog(Me)

            If dlgBarcode.DialogResult = Windows.Forms.DialogResult.OK Then
                mioArtReso = dlgBarcode.ArticoloReso

                ' With season detail on, the dialog row already names one ID. Without it, the
                ' choice is resolved by code, size, colour, season and price.
                If CFGManager.ChiediStagioneArticoli Then
                    If CFGManager.ChiediDettaglioStagioneArticoli Then
                        Return dlgBarcode.IDArticoloSelezionato
                    Else
                        ' This call passes the season as an extra argument to a getIDArticolo
                        ' overload other than the one defined below.
                        Return getIDArticolo(grdApp, dlgBarcode.ArticoloSelezionato, dlgBarcode.TagliaArticoloSelezionato, dlgBarcode.ColoreArticoloSelezionato, dlgBarcode.StagioneArticoloSelezionato, dlgBarcode.PrezzoArticoloSelezionato, IDNegozio)
                    End If
                Else
                    Return getIDArticolo(grdApp, dlgBarcode.ArticoloSelezionato, dlgBarcode.TagliaArticoloSelezionato, dlgBarcode.ColoreArticoloSelezionato, dlgBarcode.PrezzoArticoloSelezionato, IDNegozio)
                End If

            Else
                ' A cancelled dialog returns NESSUNA_SELEZIONE, not Nothing.
                Return NESSUNA_SELEZIONE
            End If




        Catch ex As Exception

            MyLog.SystemError("frmDorvoRio", "Errore in " & "RicercaArticoloPerBarcode", ex)
            Return Nothing

        Finally

            Try
                ' As in RicercaArticoloPerCodice, cleanup errors are ignored so that the result or
                ' the original exception survives.
                SvuotaTabellaTemporanea()
            Catch ex2 As Exception

            End Try

            If dr IsNot Nothing Then
                If Not dr.IsClosed Then
                    dr.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Maps code, size, colour and price to one visible IDArticolo through up to three queries,
    ''' each tried only when the previous one found nothing. The first looks at articles with
    ''' positive stock, the second at those with zero or negative stock, and the third at any
    ''' matching article.
    ''' </summary>
    Private Function getIDArticolo(ByRef grdApp As GridEX, ByVal codiceArticolo As String, ByVal taglia As String, ByVal colore As String, ByVal prezzo As Decimal, Optional ByVal negozio As String = "%") As String
        Dim IDArticolo As String = Nothing
        ' estrae idarticolo da vendita dell'articolo presente come principale
        ' restituisce null se articolo non trovato
        '
        Try
            Dim command As DbCommand
            ' First query: only IDs whose summed stock in the matching shops is above 0. The
            ' lowest Anno+season key wins, and ties go to the larger stock net of QtaDoc. In the
            ' key, Stagione 'P' becomes 'E' and 'A' becomes 'I', so in the same Anno a 'P' row
            ' sorts before an 'A' row.
            Try
                ' MA ANCHE importantissimo: manipolazione giacenza maggiore di ZERO per ordinamento rapido e sicuro 
                command = (MyCastDB.NuovoCommand("SELECT TOP(1) Articolo.IDArticolo " & _
                      " FROM (SELECT Giacenza.IDArticolo, Giacenza.GiacenzaTotale, QtaDoc " & _
                                    "FROM Giacenza  LEFT JOIN (Select IDArticolo,sum(Qta) as QtaDoc FROM " & CFGManager.Tabella_QtaDoc & " GROUP BY IDArticolo) as Doc ON Giacenza.IDArticolo=Doc.IDArticolo  WHERE Giacenza.IDNegozio LIKE @IDNegozio) AS Giacenza" & _
                           " RIGHT OUTER JOIN Articolo ON Giacenza.IDArticolo = Articolo.IDArticolo " & _
                     " WHERE (Articolo.Articolo = @Articolo AND Articolo.Taglia = @Taglia AND Articolo.Colore = @Colore AND Articolo.Prezzo = @Prezzo AND Stato = @StatoArticolo) " & _
                     " GROUP BY Articolo.IDArticolo, Articolo.Anno + REPLACE(REPLACE(Articolo.Stagione,'A','I'),'P','E'),QtaDoc HAVING SUM(GiacenzaTotale) > 0 " & _
                     " ORDER BY Articolo.Anno + REPLACE(REPLACE(Articolo.Stagione,'A','I'),'P','E'), (SUM(GiacenzaTotale)-coalesce(QtaDoc,0)) DESC", fendalia.common.SQLDatabase.getDefaultOpenConnection))
                ' The sizes are the declared parameter lengths. Price must match exactly, so a
                ' rounded or zero price finds no row here.
                command.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", MyCastDB.tipiDati.Testo, 50))
                command.Parameters.Add(MyCastDB.NuovoParametro("@Taglia", MyCastDB.tipiDati.Testo, 10))
                command.Parameters.Add(MyCastDB.NuovoParametro("@Colore", MyCastDB.tipiDati.Testo, 10))
                command.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo", MyCastDB.tipiDati.Decimale, 50))
                command.Parameters.Add(MyCastDB.NuovoParametro("@StatoArticolo", MyCastDB.tipiDati.Testo, 10))
                command.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
                command.Parameters("@Articolo").Value = codiceArticolo
                command.Parameters("@Taglia").Value = taglia
                command.Parameters("@Colore").Value = colore
                command.Parameters("@Prezzo").Value = prezzo
                ' Only articles whose Stato equals the Visibile status are considered, in all
                ' three queries.
                command.Parameters("@StatoArticolo").Value = Articolo.StatoArticolo2String(Articolo.StatoArticolo.Visibile)
                command.Parameters("@IDNegozio").Value = negozio

                ' ExecuteScalar returns Nothing when no row qualifies, and that triggers the next
                ' fallback.
                IDArticolo = CType(command.ExecuteScalar, String)

                ' Second query, with the same parameters: rows with summed stock of 0 or less, the
                ' one closest to zero first, then the lowest season key. Articles with no stock
                ' rows have a NULL sum and fail both HAVING tests, so only the third query can
                ' reach them.
                If IDArticolo Is Nothing Then
                    command.CommandText = "SELECT TOP(1) Articolo.IDArticolo" & _
                " FROM (SELECT Giacenza.IDArticolo, Giacenza.GiacenzaTotale" & _
                       " FROM Giacenza WHERE" & _
                       " Giacenza.IDNegozio LIKE @IDNegozio) AS Giacenza" & _
                             " RIGHT OUTER JOIN Articolo ON Giacenza.IDArticolo = Articolo.IDArticolo" & _
                            " WHERE (Articolo.Articolo = @Articolo AND Articolo.Taglia = @Taglia AND Articolo.Colore = @Colore AND Articolo.Prezzo = @Prezzo AND Stato = @StatoArticolo)" & _
                            " GROUP BY Articolo.IDArticolo, Articolo.Anno + REPLACE(REPLACE(Articolo.Stagione,'A','I'),'P','E')" & _
                               " HAVING SUM(GiacenzaTotale)<= 0" & _
                    " ORDER BY SUM(GiacenzaTotale) DESC, Articolo.Anno + REPLACE(REPLACE(Articolo.Stagione,'A','I'),'P','E')"

                    IDArticolo = CType(command.ExecuteScalar, String)
                    ' Last fallback: any visible article with this code, size, colour and price,
                    ' whatever its stock, with the lowest season key first.
                    If IDArticolo Is Nothing Then
                        command.CommandText = "SELECT TOP(1) Articolo.IDArticolo" & _
                       " FROM Articolo WHERE (Articolo.Articolo = @Articolo AND Articolo.Taglia = @Taglia AND Articolo.Colore = @Colore AND Articolo.Prezzo = @Prezzo AND Articolo.Stato = @StatoArticolo)" & _
                       " ORDER BY  Articolo.Anno + REPLACE(REPLACE(Articolo.Stagione,'A','I'),'P','E')"

                        IDArticolo = CType(command.ExecuteScalar, String)
                    End If
                End If
            Catch ex As Exception
                ' A failure in any of the three queries is logged and yields Nothing, the same
                ' value the caller gets when no article matches.
                MyLog.SystemError("frmDorvoRio", "Errore in " & "getIDArticolo", ex)
                IDArticolo = Nothing
                Exit Try
            End Try

        Finally

        End Try
        ' Callers receive Nothing both when no article matched and after a logged error.
        Return IDArticolo
    End Function

#End Region


End Class
