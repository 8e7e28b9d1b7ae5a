' Shows a grid for one article code and the store passed to the constructor, with one row per
' size, color and other grouped attributes and the summed GiacenzaTotale for that store. The
' constructor stores the store and an optional starting code and calls Init, which prepares four
' reusable search commands. Load binds the grid dropdowns, resolves the starting code (as a
' barcode when it is long enough) and fills the grid. Pressing Enter resolves the typed text to an
' article code, by barcode or by code prefix and possibly through a selection dialog, then reloads
' the grid. The lookups return Nothing for not found or error, and "NESSUNA SELEZIONE" when the
' dialog is closed without confirming.
Imports System.Data.Common
Imports Janus.Windows.GridEX
Imports DorvoRio.Manager
Imports DorvoRio.fendalia.common


Public Class frmGiacenza

    Private Sub btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        Me.Close()
    End Sub

    Dim IDNegozio As String
    ''' <summary>
    ''' Optional starting code from the constructor, read only in Load; Nothing opens the form with
    ''' an empty search box and label.
    ''' </summary>
    Dim CodiceArticolo As String = Nothing

    ''' <summary>
    ''' Binds the grid's Taglie, Colori and Fasce dropdowns to desvar.leggi results for TAGLIA,
    ''' COLORE and FAS; Load calls it before the first grid fill.
    ''' </summary>
    Private Sub caricaTaglieColori()
        Dim desvar As New fendalia.common.DesvarManager
        DirectCast(grdMagazzino.DropDowns("Taglie"), GridEX).SetDataBinding(desvar.leggi("TAGLIA"), "Taglia")
        DirectCast(grdMagazzino.DropDowns("Colori"), GridEX).SetDataBinding(desvar.leggi("COLORE"), "Colore")
        DirectCast(grdMagazzino.DropDowns("Fasce"), GridEX).SetDataBinding(desvar.leggi("FAS"), "Fascia")
        desvar = Nothing
    End Sub

    ''' <summary>
    ''' Replaces the grid contents with the rows for one article code and sets the description label
    ''' from the current grid row.
    ''' </summary>
    Private Sub VisualizzaDatiArticolo(ByVal CodiceArticolo As String, ByVal IDNegozio As String)
        Try
            Dim cmd As DbCommand = NuovoCommand()
            Dim DtArticoli As New DataTable("DatiArticoli")

            Dim DaArticoli As DbDataAdapter = NuovoDataAdapter(cmd)

            cmd.CommandText = "SELECT  " & _
                        "Articolo.Articolo, Articolo.Taglia , Articolo.Colore, Articolo.Descrizione ,Articolo.Fascia, Articolo.Prezzo, Articolo.Anno, REPLACE(REPLACE(Articolo.Stagione,'I','A'),'E','P') AS Stagione, SUM(ISNULL(Giacenza.GiacenzaTotale,0)) AS GiacenzaTotale " & _
                        ",tblTaglia.Sequenza as SeqTaglia, tblColore.Sequenza as SeqColore " & _
                        "FROM ((Giacenza RIGHT OUTER JOIN Articolo ON Giacenza.IDArticolo = Articolo.IDArticolo AND Giacenza.IDNegozio = @IDNegozio) " & _
                        "LEFT OUTER JOIN tblColore ON Articolo.Colore = tblColore.Codice) LEFT OUTER JOIN tblTaglia ON Articolo.Taglia = tblTaglia.Codice " & _
                        "WHERE ((((Articolo.Tipo)<>'[Spezzato]') AND ((Articolo.Articolo)=@Articolo)) AND ((Articolo.Stato)=@StatoArticolo))  " & _
                        "GROUP BY  Articolo.Articolo, Articolo.Taglia, Articolo.Colore, Articolo.Descrizione, Articolo.Fascia, Articolo.Prezzo, Articolo.Anno, REPLACE(REPLACE(Articolo.Stagione,'I','A'),'E','P'),  tblTaglia.Sequenza, tblColore.Sequenza " & _
                        "ORDER BY tblTaglia.Sequenza, Articolo.Taglia, tblColore.Sequenza, Articolo.Colore, Articolo.Anno, Stagione DESC"

            cmd.Parameters.Add(NuovoParametro("@Articolo", tipiDati.Testo, 50))
            cmd.Parameters.Add(NuovoParametro("@StatoArticolo", tipiDati.Testo, 50))
            cmd.Parameters.Add(NuovoParametro("@IDNegozio", tipiDati.Testo, 10))

            cmd.Parameters("@Articolo").Value = CodiceArticolo
            ' Only articles whose Stato equals the string for the Visibile state are listed.
            cmd.Parameters("@StatoArticolo").Value = ArticoliManager.Articolo.StatoArticolo2String(ArticoliManager.Articolo.StatoArticolo.Visibile)
            cmd.Parameters("@IDNegozio").Value = IDNegozio

            ' The adapter's command uses this connection only for the Fill; the DataTable stays
            ' bound to the grid after the connection closes.
            Using cnn As DbConnection = SQLDatabase.getNewOpenConnection()
                cmd.Connection = cnn
                DaArticoli.Fill(DtArticoli)
                grdMagazzino.DataSource = DtArticoli
            End Using

            DaArticoli = Nothing
            DtArticoli = Nothing
            ' With no matching rows the label is cleared instead of reading a value from an empty
            ' grid.
            If grdMagazzino.GetRows.Count > 0 Then
                Me.lblDescrizione.Text = grdMagazzino.GetValue("Descrizione").ToString
            Else
                Me.lblDescrizione.Text = ""
            End If
        Catch ex As Exception
            ' On any error the failure is logged and the grid keeps whatever it showed before.
            MyLog.SystemError("frmGiacenza", "Errore in visualizzazione giacenza articolo", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Exact barcode match, first row only. Any exception is logged and gives Nothing.
    ''' </summary>
    Private Function ArticoloDaBarcode(ByVal Barcode As String) As String
        Dim CodiceRitorno As String = Nothing
        Dim Dr As DbDataReader = Nothing

        Dim cmd As DbCommand = NuovoCommand("SELECT Articolo.Articolo FROM Articolo INNER JOIN Barcode ON Articolo.IDArticolo=Barcode.IDArticolo WHERE Barcode.Barcode=@Barcode")

        Try
            Using x As DbConnection = SQLDatabase.getNewOpenConnection()
                cmd.Connection = x
                ' The parameter size is at least 13, e.g. a configured maximum of 8 gives 13 and
                ' 20 gives 20.
                cmd.Parameters.Add(NuovoParametro("@Barcode", tipiDati.Testo, Math.Max(13, CFGManager.LunghezzaMaxBarcode)))
                cmd.Parameters("@Barcode").Value = Barcode
                Dr = cmd.ExecuteReader
                If Dr.Read Then
                    ' A NULL article code leaves the result as Nothing, the same as no match.
                    If Dr(0) IsNot DBNull.Value Then CodiceRitorno = Dr(0).ToString
                End If
                Dr.Close()
            End Using


            Return CodiceRitorno

        Catch ex As Exception
            MyLog.SystemError("frmGiacenza", "Errore in ArticoloDaBarcode", ex)
            Return Nothing
        Finally
            ' Closes the reader if an exception left it open.
            If Dr IsNot Nothing Then
                If Not Dr.IsClosed Then Dr.Close()
                Dr = Nothing
            End If
        End Try
    End Function

    Private Sub edSelezionaArticolo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles edSelezionaArticolo.KeyDown
        Dim CodiceRitorno As String
        ' Enter resolves the text to a code; Nothing means not found or error, "NESSUNA SELEZIONE"
        ' means the dialog was cancelled and the box is cleared, anything else is loaded.
        If e.KeyCode = Keys.Enter Then
            CodiceRitorno = RicercaCodiceArticolo(Me.edSelezionaArticolo.Text)
            If CodiceRitorno Is Nothing Then
                frmMsgBox.MostraMessaggio("Articolo non trovato!")
                Me.edSelezionaArticolo.SelectAll()
            ElseIf CodiceRitorno <> "NESSUNA SELEZIONE" Then
                Me.edSelezionaArticolo.Text = CodiceRitorno
                VisualizzaDatiArticolo(edSelezionaArticolo.Text, IDNegozio)
            Else
                Me.edSelezionaArticolo.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Init runs here so the search commands exist before Load or any key press uses them.
    ''' </summary>
    Public Sub New(ByVal IDNegozio As String, Optional ByVal CodiceArticolo As String = Nothing)
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        Init()
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Me.IDNegozio = IDNegozio
        If CodiceArticolo IsNot Nothing Then
            Me.CodiceArticolo = CodiceArticolo
        End If
    End Sub


    Private cmdCercaInArticoli As DbCommand
    Private cmdSelezioneArticolo As DbCommand
    ''' <summary>
    ''' Passed to SelectDialog together with cmdSelezioneArticolo.
    ''' </summary>
    Private VisibleColsArticolo As Boolean() = {True, True}
    Private cmdCercaInBarcode As DbCommand
    Private cmdSelezionaBarcode As DbCommand
    ''' <summary>
    ''' Passed to SelectDialog together with cmdSelezionaBarcode.
    ''' </summary>
    Private VisibleColsBarcode As Boolean() = {False, True, True, False}
    ''' <summary>
    ''' Holds the dialog opened by RicercaCodiceArticoloPerCodice only while it is shown; it is
    ''' disposed right after.
    ''' </summary>
    Private frmSelezionaDati As SelectDialog


    Private Sub frmGiacenza_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        caricaTaglieColori()

        ' Anno and Stagione columns are hidden when the configuration disables seasons.
        grdMagazzino.RootTable.Columns("Anno").Visible = Not CFGManager.DisabilitaStagione
        grdMagazzino.RootTable.Columns("Stagione").Visible = Not CFGManager.DisabilitaStagione


        ' A configured maximum of 0 or less leaves the text box's default length limit.
        If CFGManager.LunghezzaMaxBarcode > 0 Then
            Me.edSelezionaArticolo.MaxLength = CFGManager.LunghezzaMaxBarcode
        End If

        If CodiceArticolo IsNot Nothing Then
            ' A starting code at least LunghezzaMinBarcode long is treated as a barcode and looked
            ' up by exact match; a failed lookup leaves Nothing in the box. Shorter codes are used
            ' as the article code directly.
            If CodiceArticolo.Length >= CFGManager.LunghezzaMinBarcode Then
                Me.edSelezionaArticolo.Text = ArticoloDaBarcode(CodiceArticolo)
            Else
                Me.edSelezionaArticolo.Text = CodiceArticolo
            End If
        Else
            Me.edSelezionaArticolo.Text = ""
            Me.lblDescrizione.Text = ""
        End If

        VisualizzaDatiArticolo(edSelezionaArticolo.Text, IDNegozio)

        ' The filter built here is kept in fc so chkSoloPresenti can reapply it after being
        ' cleared.
        fc = New GridEXFilterCondition(grdMagazzino.RootTable.Columns("Giacenza"), ConditionOperator.NotEqual, 0)
        ' Applied directly because setting Checked below raises CheckedChanged only if the box was
        ' unchecked.
        grdMagazzino.RootTable.FilterCondition = fc

        chkSoloPresenti.Checked = True
    End Sub

    Private Sub frmGiacenza_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' Puts the caret after any starting code so the user can type or press Enter at once.
        Me.edSelezionaArticolo.Focus()
        Me.edSelezionaArticolo.SelectionStart = Me.edSelezionaArticolo.TextLength
    End Sub


    Private Sub Init()
        cmdCercaInBarcode = NuovoCommand("SELECT Ar.Articolo FROM Barcode AS Bc INNER JOIN Articolo AS Ar ON Bc.idArticolo= Ar.IDArticolo WHERE Bc.Barcode LIKE @Codice AND Ar.Stato = @StatoArticolo")
        cmdCercaInBarcode.Parameters.Add(NuovoParametro("@Codice", tipiDati.Testo, 50))
        cmdCercaInBarcode.Parameters.Add(NuovoParametro("@StatoArticolo", tipiDati.Testo, 10))
        cmdCercaInBarcode.Parameters("@StatoArticolo").Value = ArticoliManager.Articolo.StatoArticolo2String(ArticoliManager.Articolo.StatoArticolo.Visibile)

        cmdSelezionaBarcode = NuovoCommand("SELECT Ar.Articolo, Ar.Descrizione FROM Articolo AS Ar INNER JOIN Barcode AS Bc ON Ar.IDArticolo = Bc.IDArticolo WHERE (Bc.Barcode  LIKE @codice AND Ar.Stato = @StatoArticolo)")
        cmdSelezionaBarcode.Parameters.Add(NuovoParametro("@Codice", tipiDati.Testo, 50))
        cmdSelezionaBarcode.Parameters.Add(NuovoParametro("@StatoArticolo", tipiDati.Testo, 10))
        cmdSelezionaBarcode.Parameters("@StatoArticolo").Value = ArticoliManager.Articolo.StatoArticolo2String(ArticoliManager.Articolo.StatoArticolo.Visibile)

        cmdCercaInArticoli = NuovoCommand("SELECT Articolo FROM Articolo WHERE (Articolo LIKE @Codice AND Stato = @StatoArticolo)")
        cmdCercaInArticoli.Parameters.Add(NuovoParametro("@Codice", tipiDati.Testo, 50))
        cmdCercaInArticoli.Parameters.Add(NuovoParametro("@StatoArticolo", tipiDati.Testo, 10))
        cmdCercaInArticoli.Parameters("@StatoArticolo").Value = ArticoliManager.Articolo.StatoArticolo2String(ArticoliManager.Articolo.StatoArticolo.Visibile)

        cmdSelezioneArticolo = NuovoCommand("SELECT Articolo,Descrizione FROM Articolo WHERE (Articolo LIKE @codice AND Stato = @StatoArticolo) GROUP BY Articolo,Descrizione ORDER BY Articolo,Descrizione")
        cmdSelezioneArticolo.Parameters.Add(NuovoParametro("@Codice", tipiDati.Testo, 50))
        cmdSelezioneArticolo.Parameters.Add(NuovoParametro("@StatoArticolo", tipiDati.Testo, 10))
        cmdSelezioneArticolo.Parameters("@StatoArticolo").Value = ArticoliManager.Articolo.StatoArticolo2String(ArticoliManager.Articolo.StatoArticolo.Visibile)
    End Sub

    Private Function RicercaCodiceArticolo(ByVal CodiceArticolo As String) As String
        Try
            ' The trimmed length chooses the path, e.g. with a minimum of 8, "  1234  " trims to 4
            ' characters and is searched as a code prefix.
            If CodiceArticolo.Trim.Length >= CFGManager.LunghezzaMinBarcode Then
                Return RicercaCodiceArticoloPerBarcode(CodiceArticolo.Trim)
            Else
                Return RicercaCodiceArticoloPerCodice(CodiceArticolo.Trim)
            End If
        Catch ex As Exception
            MyLog.SystemError("frmGiacenza", "Errore in RicercaArticolo", ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Collects every article whose barcode starts with the given text; none gives Nothing, exactly
    ''' one gives that code, more opens a selection dialog.
    ''' </summary>
    Private Function RicercaCodiceArticoloPerBarcode(Optional ByVal Barcode As String = "") As String
        Dim Dr As DbDataReader

        Dim Respo As List(Of String)
        Dim Singolo As String = Nothing
        Dim RitornoFunc As String

        Respo = Nothing

        Dr = Nothing

        Try
            'Ricerca per codice
            cmdCercaInBarcode.Parameters("@Codice").Value = Barcode & "%"

            Using c As DbConnection = SQLDatabase.getNewOpenConnection()
                cmdCercaInBarcode.Connection = c

                Dr = cmdCercaInBarcode.ExecuteReader()

                ' Each matching barcode adds one entry, so one article with two matching barcodes
                ' yields two entries and still opens the dialog.
                If Dr.HasRows Then
                    Respo = New List(Of String)
                    Do While Dr.Read
                        Respo.Add(Dr("Articolo").ToString)
                    Loop
                End If
                Dr.Close()
            End Using
            Dr = Nothing

            If Respo Is Nothing Then
                RitornoFunc = Nothing
            ElseIf Respo.Count = 1 Then
                RitornoFunc = Respo(0)
            Else
                cmdSelezionaBarcode.Parameters("@Codice").Value = Barcode & "%"
                ' The dialog runs its own query with the same prefix and returns the chosen
                ' article on OK.
                Using frmBarcode As New SelectDialog(cmdSelezionaBarcode, VisibleColsBarcode)
                    frmBarcode.ShowDialog(frmDorvoRio)
                    If frmBarcode.DialogResult = System.Windows.Forms.DialogResult.OK Then
                        RitornoFunc = frmBarcode.ArticoloSelezionato
                    Else
                        RitornoFunc = "NESSUNA SELEZIONE"
                    End If
                End Using
            End If

            Return RitornoFunc

        Catch ex As Exception
            MyLog.SystemError("frmGiacenza", "Errore in RicercaCodiceArticoloPerBarcode", ex)
            Return Nothing

        Finally
            ' Closes the reader if an exception left it open.
            If Dr IsNot Nothing AndAlso Not Dr.IsClosed Then Dr.Close()
        End Try
    End Function

    ''' <summary>
    ''' Looks up articles whose code starts with the given text and returns the code only when
    ''' exactly one row matches; zero or several rows open a selection dialog.
    ''' </summary>
    Private Function RicercaCodiceArticoloPerCodice(Optional ByVal Codice As String = "") As String

        Dim Dr As DbDataReader
        Dim CodiceTrovato As String = Nothing
        Dim DaRestituire As String = Nothing
        Dr = Nothing
        Try
            'Ricerca per codice
            cmdCercaInArticoli.Parameters("@Codice").Value = Codice & "%"

            Using c As DbConnection = SQLDatabase.getNewOpenConnection()
                cmdCercaInArticoli.Connection = c

                Dr = cmdCercaInArticoli.ExecuteReader()

                If Dr.HasRows Then
                    Dr.Read()
                    CodiceTrovato = Dr("Articolo").ToString

                    ' Any second row, even one with the same Articolo value, marks the result
                    ' ambiguous and sends it to the dialog.
                    If Dr.Read Then
                        CodiceTrovato = Nothing
                    End If

                End If

                Dr.Close()
            End Using
            Dr = Nothing

            ' A code is taken directly only when exactly one row matched; otherwise the user picks
            ' from the grouped Articolo and Descrizione list.
            If CodiceTrovato IsNot Nothing Then
                DaRestituire = CodiceTrovato
            Else
                'Selezione tramite finestra di scelta
                cmdSelezioneArticolo.Parameters("@Codice").Value = Codice & "%"
                frmSelezionaDati = New SelectDialog(cmdSelezioneArticolo, VisibleColsArticolo)
                frmSelezionaDati.ShowDialog()

                If frmSelezionaDati.DialogResult = Windows.Forms.DialogResult.OK Then

                    ' OK with no chosen article returns Nothing, which the caller reports as not
                    ' found.
                    If frmSelezionaDati.ArticoloSelezionato IsNot Nothing Then
                        DaRestituire = frmSelezionaDati.ArticoloSelezionato
                    Else
                        DaRestituire = Nothing
                    End If

                Else
                    ' Cancelling returns the sentinel that makes the caller clear the search box.
                    DaRestituire = "NESSUNA SELEZIONE"
                End If
                frmSelezionaDati.Dispose()
            End If


            Return DaRestituire

        Catch ex As Exception
            MyLog.SystemError("frmGiacenza", "Errore in RicercaCodiceArticoloPerCodice", ex)
            Return Nothing

        Finally
            If Dr IsNot Nothing Then
                If Not Dr.IsClosed Then Dr.Close()
                Dr = Nothing
            End If
        End Try
    End Function


    ''' <summary>
    ''' Filter that hides rows whose Giacenza column is 0; built in Load.
    ''' </summary>
    Private fc As GridEXFilterCondition
    Private Sub chkSoloPresenti_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSoloPresenti.CheckedChanged
        ' Checked applies the filter kept in fc; unchecked removes filtering so rows with zero
        ' show again.
        If chkSoloPresenti.Checked Then
            grdMagazzino.RootTable.FilterCondition = fc
        Else
            grdMagazzino.RootTable.FilterCondition = Nothing
        End If
    End Sub
End Class
