' Lets a user apply one percentage discount or fixed price to any chosen set of five price bands
' on every article row in a grid, and load promotions from a CSV file. ApplicaSconto checks the
' typed value and locks the UI behind a splash form. It then flattens the grid's rows with
' AggiornaRighe, writes each article through the table adapter in aggiornaPrezzi, and refills the
' grid with AggiornaGriglia. Progress travels through the CaricamentoInCorso event to aggiornaPB,
' which drives the main form's progress bar, and CaricamentoCompletato empties the bar again. The
' band price columns are masked during the update so grdArticoli_FormattingRow leaves them alone
' until the refill is done.
Imports Janus.Windows.GridEX
Public Class viewGestioneSconti
    Public Event CaricamentoInCorso(ByVal RigheLette As Integer, ByVal RigheTotali As Integer)
    Public Event CaricamentoCompletato()
    ''' <summary>
    ''' Splash form shown while ApplicaSconto runs. It is created on demand and closed, disposed and
    ''' cleared in that method's Finally, so each run gets a fresh one.
    ''' </summary>
    Public spl As frmSplashWait = Nothing
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' The promotions command is shown only when the configuration enables article promotions.
        cmdViewMain.Visible = Manager.CFGManager.AbilitaPromoArticolo
    End Sub
    Private Sub Uscita()
        frmDorvoRio.objCurrentView.UnloadObjectView()
    End Sub
    Private Sub btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        Uscita()
    End Sub
    Private Sub cmdViewManager_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewManager.CommandClick
        ' "Applica" shares ApplicaSconto with btnSalva, and "cmdFilePromo" opens the CSV import;
        ' any other key does nothing here.
        Select Case e.Command.Key
            Case "Esci"
                Uscita()
            Case "Applica"
                ApplicaSconto()
            Case "cmdFilePromo"
                CaricaPromozioniDaFile()
        End Select
    End Sub
    Private Sub CaricaPromozioniDaFile()
        Try
            Dim D As New OpenFileDialog
            Dim lnFileName As String

            D.DefaultExt = "csv"
            D.Filter = "File CSV|*.csv|Tutti i file|*.*"
            D.RestoreDirectory = True

            D.Title = "Seleziona il file delle promozioni"

            If D.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If System.IO.File.Exists(D.FileName) Then
                    Try
                        lnFileName = My.Computer.FileSystem.GetName(D.FileName)
                        ' The confirmation shows only the file name, not the full path, and a "no"
                        ' answer leaves everything untouched.
                        If frmMsgBox.MostraMessaggio("Sei sicuro di voler caricare il file '" + lnFileName + "' ?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si, "CARICAMENTO PROMOZIONI DA FILE", Nothing) Then
                            Me.Cursor = Cursors.WaitCursor
                            Manager.PromoArticolo.caricaFileArticoliPromo(D.FileName)
                            Me.Cursor = Cursors.Default
                            frmMsgBox.MostraMessaggio("Caricamento file completato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                        End If
                    Catch ex As Exception
                        ' Passed to the outer handler for display; the Finally below restores the
                        ' cursor first, even when the load fails.
                        Throw ex
                    Finally
                        Me.Cursor = Cursors.Default
                    End Try
                Else
                    frmMsgBox.MostraMessaggio("Attenzione: file " + D.FileName + " non trovato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                End If
            End If
        Catch ex As Exception
            ' Shows the message, plus the inner exception's message on a new line when there is
            ' one.
            frmMsgBox.MostraMessaggio(ex.Message & If(ex.InnerException Is Nothing, "", ":" & vbNewLine & ex.InnerException.Message), frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Try
    End Sub

    Private Sub viewGestioneSconti_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

        ' The ID column is hidden and has no filter editor, yet it stays in the row cells because
        ' aggiornaPrezzi reads it as the key for each update.
        grdArticoli.RootTable.Columns("IDArticolo").Visible = False
        grdArticoli.RootTable.Columns("IDArticolo").FilterEditType = Janus.Windows.GridEX.FilterEditType.None

        Me.ArticoloTableAdapter.Fill(Me.DSArticoli.Articolo)

        Dim oDesvarCM As New fendalia.common.DesvarManager

        ' Each lookup dropdown is bound to the DesvarManager table read under its code; Taglia and
        ' Colore both bind to a member named "Uscita".
        CType(grdArticoli.DropDowns("Marchio"), GridEX).SetDataBinding(oDesvarCM.leggi("MAR", ""), "Marchi")
        CType(grdArticoli.DropDowns("Reparto"), GridEX).SetDataBinding(oDesvarCM.leggi("REP", ""), "Reparti")
        CType(grdArticoli.DropDowns("Gruppo"), GridEX).SetDataBinding(oDesvarCM.leggi("GRP", ""), "Gruppi")
        CType(grdArticoli.DropDowns("Famiglia"), GridEX).SetDataBinding(oDesvarCM.leggi("FAM", ""), "Famiglie")
        CType(grdArticoli.DropDowns("Fascia"), GridEX).SetDataBinding(oDesvarCM.leggi("FAS", ""), "Fascia")
        CType(grdArticoli.DropDowns("Taglia"), GridEX).SetDataBinding(oDesvarCM.leggi("TAGLIA", ""), "Uscita")
        CType(grdArticoli.DropDowns("Colore"), GridEX).SetDataBinding(oDesvarCM.leggi("COLORE", ""), "Uscita")
        oDesvarCM = Nothing

        ' Each disabled feature hides its columns and also removes their filter editors, so no
        ' filter can be typed on a column the user cannot see.
        If Manager.CFGManager.DisabilitaStagione Then
            grdArticoli.RootTable.Columns("Continuativo").Visible = False
            grdArticoli.RootTable.Columns("Continuativo").FilterEditType = Janus.Windows.GridEX.FilterEditType.None
            grdArticoli.RootTable.Columns("Anno").Visible = False
            grdArticoli.RootTable.Columns("Anno").FilterEditType = Janus.Windows.GridEX.FilterEditType.None
            grdArticoli.RootTable.Columns("Stagione").Visible = False
            grdArticoli.RootTable.Columns("Stagione").FilterEditType = Janus.Windows.GridEX.FilterEditType.None
        End If

        If Manager.CFGManager.DisabilitaTagliaColore Then
            grdArticoli.RootTable.Columns("Fascia").Visible = False
            grdArticoli.RootTable.Columns("Fascia").FilterEditType = Janus.Windows.GridEX.FilterEditType.None
            grdArticoli.RootTable.Columns("Taglia").Visible = False
            grdArticoli.RootTable.Columns("Taglia").FilterEditType = Janus.Windows.GridEX.FilterEditType.None
            grdArticoli.RootTable.Columns("Colore").Visible = False
            grdArticoli.RootTable.Columns("Colore").FilterEditType = Janus.Windows.GridEX.FilterEditType.None
        End If

        If Manager.CFGManager.DisabilitaReparto Then
            grdArticoli.RootTable.Columns("Reparto").Visible = False
            grdArticoli.RootTable.Columns("Reparto").FilterEditType = Janus.Windows.GridEX.FilterEditType.None
        End If

        If Manager.CFGManager.DisabilitaGruppo Then
            grdArticoli.RootTable.Columns("Gruppo").Visible = False
            grdArticoli.RootTable.Columns("Gruppo").FilterEditType = Janus.Windows.GridEX.FilterEditType.None
        End If

        If Manager.CFGManager.DisabilitaFamiglia Then
            grdArticoli.RootTable.Columns("Famiglia").Visible = False
            grdArticoli.RootTable.Columns("Famiglia").FilterEditType = Janus.Windows.GridEX.FilterEditType.None
        End If

    End Sub
    Private Sub ApplicaSconto()
        Try
            ' At least one band checkbox must be ticked; otherwise nothing is checked or written.
            If Not (Prezzo1.Checked = True Or Prezzo2.Checked = True Or Prezzo3.Checked = True Or Prezzo4.Checked = True Or Prezzo5.Checked = True) Then
                frmMsgBox.MostraMessaggio("Seleziona una fascia prezzo!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                Exit Sub
            End If
            Dim NuovoVal As Decimal = 0
            Dim Perc As Boolean = False
            Dim Temp As String
            ' A trailing "%" selects a percentage discount and anything else selects a fixed
            ' price. Empty text makes Substring throw, which lands in the Catch below and shows
            ' the same "enter a correct value" message.
            If Valore.Text.Substring(Valore.Text.Length - 1, 1) = "%" Then
                Temp = Valore.Text.Substring(0, Valore.Text.Length - 1)
                If IsNumeric(Temp) Then
                    ' The value is rounded to two decimals away from zero, so "12.345%" becomes
                    ' 12.35. The range check runs after rounding: "0.5%" is refused, and "99.996%"
                    ' rounds to 100 and is refused as well.
                    NuovoVal = Math.Round(CDec(Temp), 2, MidpointRounding.AwayFromZero)
                    If NuovoVal < 1 Or NuovoVal >= 100 Then
                        frmMsgBox.MostraMessaggio("Sconto percentuale: immetti un valore tra 1 e 99!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                        Valore.Focus()
                        Valore.SelectAll()
                        Exit Sub
                    Else
                        Perc = True
                    End If
                Else
                    frmMsgBox.MostraMessaggio("Immetti un valore corretto!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                    Valore.Focus()
                    Valore.SelectAll()
                    Exit Sub
                End If
            Else
                If IsNumeric(Valore.Text) Then
                    ' A fixed price of zero passes and only negatives are refused; "19.995"
                    ' becomes 20.00.
                    NuovoVal = Math.Round(CDec(Valore.Text), 2, MidpointRounding.AwayFromZero)
                    If NuovoVal < 0 Then
                        frmMsgBox.MostraMessaggio("Prezzo fisso: immetti un valore positivo!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                        Valore.Focus()
                        Valore.SelectAll()
                        Exit Sub
                    End If
                    Perc = False
                Else
                    frmMsgBox.MostraMessaggio("Immetti un valore corretto!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                    Valore.Focus()
                    Valore.SelectAll()
                    Exit Sub
                End If
            End If

            ' The main menu, command bar and form stay disabled for the whole run; the Finally
            ' re-enables them and several child controls whether the update succeeds or throws.
            frmDorvoRio.AbilitazioneMenu(False)
            TopRebar1.Enabled = False
            Me.Enabled = False

            If spl Is Nothing Then spl = New frmSplashWait
            spl.Show(frmDorvoRio)
            spl.Update()
            ' DoEvents lets the splash paint before the long loop starts.
            My.Application.DoEvents()

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            My.Application.DoEvents()

            ' Masking the five band columns makes grdArticoli_FormattingRow skip them while rows
            ' repaint during the update.
            Dim nomeColonnaPsw As Char = "*"c
            grdArticoli.RootTable.Columns("PrezzoFascia1").PasswordChar = nomeColonnaPsw
            grdArticoli.RootTable.Columns("PrezzoFascia2").PasswordChar = nomeColonnaPsw
            grdArticoli.RootTable.Columns("PrezzoFascia3").PasswordChar = nomeColonnaPsw
            grdArticoli.RootTable.Columns("PrezzoFascia4").PasswordChar = nomeColonnaPsw
            grdArticoli.RootTable.Columns("PrezzoFascia5").PasswordChar = nomeColonnaPsw
            Application.DoEvents()

            Dim Lista As New List(Of GridEXRow)
            ' Group rows are flattened into leaf article rows first, then every leaf is written,
            ' and then the grid is reloaded from the database in the current percentage mode.
            AggiornaRighe(grdArticoli.GetRows, Lista)
            aggiornaPrezzi(Lista, NuovoVal, Perc)
            AggiornaGriglia(chkVisualizzaPercentuale.Checked)

            ' Nothing for a Char is character zero, the value grdArticoli_FormattingRow compares
            ' against, so clearing the masks brings back the percentage formatting.
            nomeColonnaPsw = Nothing
            grdArticoli.RootTable.Columns("PrezzoFascia1").PasswordChar = nomeColonnaPsw
            grdArticoli.RootTable.Columns("PrezzoFascia2").PasswordChar = nomeColonnaPsw
            grdArticoli.RootTable.Columns("PrezzoFascia3").PasswordChar = nomeColonnaPsw
            grdArticoli.RootTable.Columns("PrezzoFascia4").PasswordChar = nomeColonnaPsw
            grdArticoli.RootTable.Columns("PrezzoFascia5").PasswordChar = nomeColonnaPsw

            My.Application.DoEvents()

            RaiseEvent CaricamentoCompletato()
        Catch ex As Exception
            ' Any exception raised during validation or the update ends up here and shows this
            ' same input message.
            frmMsgBox.MostraMessaggio("Immetti un valore corretto!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            Me.Enabled = True
            frmDorvoRio.AbilitazioneMenu(True)
            TopRebar1.Enabled = True
            cmdViewManager.TopRebar.Enabled = True
            btnEsci.Enabled = True
            btnSalva.Enabled = True
            TableLayoutPanel1.Enabled = True

            GC.Collect()
            Me.Cursor = Cursors.Default

            ' Closing and clearing spl makes the creation above build a new splash on the next
            ' run.
            If Not spl Is Nothing Then
                spl.Close()
                spl.Dispose()
                spl = Nothing
            End If
            My.Application.DoEvents()
        End Try
    End Sub
    Private Sub btnSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalva.Click
        ApplicaSconto()
    End Sub
    ''' <summary>
    ''' Recurses through group rows: a row with children is replaced by its child rows, so only rows
    ''' with no children reach the list, in grid order.
    ''' </summary>
    Private Sub AggiornaRighe(ByVal rows() As Janus.Windows.GridEX.GridEXRow, ByRef lstVisibleRows As System.Collections.Generic.List(Of Janus.Windows.GridEX.GridEXRow))
        For Each r As Janus.Windows.GridEX.GridEXRow In rows
            If r.Children > 0 Then
                AggiornaRighe(r.GetChildRows(), lstVisibleRows)
            Else
                lstVisibleRows.Add(r)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Writes each article's five band values back through UpdatePrezzi. Checked bands get the new
    ''' value and unchecked bands resend the value already in the row's cell, so every call carries
    ''' all five. A percentage is stored as a negative fraction, so 20% becomes -20 / 100 = -0.2,
    ''' while a fixed price of 15 is stored as 15.
    ''' </summary>
    Private Sub aggiornaPrezzi(ByRef lst As List(Of GridEXRow), ByVal Valore As Decimal, ByVal Perc As Boolean)
        Dim IDA As String
        Dim tot As Integer = lst.Count
        Dim Letto As Integer = 0
        Dim PercLetta As Integer = 0
        Dim PrezzoOrig As Decimal = 0
        Dim Prezzo1 As Decimal = 0
        Dim Prezzo2 As Decimal = 0
        Dim Prezzo3 As Decimal = 0
        Dim Prezzo4 As Decimal = 0
        Dim Prezzo5 As Decimal = 0

        frmDorvoRio.PBAvanzamento.Maximum = 100
        frmDorvoRio.PBAvanzamento.Value = 0
        Application.DoEvents()
        For Each row As GridEXRow In lst
            Letto += 1
            ' Integer division gives a whole percent, and the event fires only when that percent
            ' changes. With 400 rows it rises by one every 4 rows; with 50 rows it jumps by 2 on
            ' each row. An empty list never enters the loop, so a tot of zero is never divided by.
            If (Letto * 100) \ tot <> PercLetta Then
                PercLetta = (Letto * 100) \ tot
                RaiseEvent CaricamentoInCorso(PercLetta, 100)
            End If

            ' These are columns Prezzo1 to Prezzo5, not the PrezzoFascia columns that the grid
            ' formats.
            IDA = CType(row.Cells("IDArticolo").Value, String)
            PrezzoOrig = CType(row.Cells("Prezzo").Value, Decimal)
            Prezzo1 = CType(row.Cells("Prezzo1").Value, Decimal)
            Prezzo2 = CType(row.Cells("Prezzo2").Value, Decimal)
            Prezzo3 = CType(row.Cells("Prezzo3").Value, Decimal)
            Prezzo4 = CType(row.Cells("Prezzo4").Value, Decimal)
            Prezzo5 = CType(row.Cells("Prezzo5").Value, Decimal)

            ' Me. is needed because the local Prezzo1 to Prezzo5 variables hide the form's
            ' checkboxes of the same names.
            If Me.Prezzo1.Checked Then If Perc Then Prezzo1 = -Valore / 100 Else Prezzo1 = Valore
            If Me.Prezzo2.Checked Then If Perc Then Prezzo2 = -Valore / 100 Else Prezzo2 = Valore
            If Me.Prezzo3.Checked Then If Perc Then Prezzo3 = -Valore / 100 Else Prezzo3 = Valore
            If Me.Prezzo4.Checked Then If Perc Then Prezzo4 = -Valore / 100 Else Prezzo4 = Valore
            If Me.Prezzo5.Checked Then If Perc Then Prezzo5 = -Valore / 100 Else Prezzo5 = Valore

            ' One database call per article, stamped with the current user's name and the current
            ' time.
            ArticoloTableAdapter.UpdatePrezzi(Prezzo1, Prezzo2, Prezzo3, Prezzo4, Prezzo5, fendalia.common.CurrentUser.GetInstance.Nome, Now, IDA)
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' Reloads the whole Articolo table with or without the percentage query and shows the
    ''' Percentuale column only in percentage mode. On failure it shows the error, restores the
    ''' cursor and leaves the grid's last data in place.
    ''' </summary>
    Private Sub AggiornaGriglia(ByVal blnConPercentuale As Boolean)
        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            If blnConPercentuale Then
                ArticoloTableAdapter.FillConPercentuale(DSArticoli.Articolo)
            Else
                ArticoloTableAdapter.Fill(DSArticoli.Articolo)
            End If
            Dim col As GridEXColumn
            For Each col In grdArticoli.RootTable.Columns
                Select Case UCase(col.Key)
                    Case "PERCENTUALE"
                        'stiamo lavorando in modo spicciolo nel renderla visibile o meno...
                        col.Visible = blnConPercentuale
                    Case Else
                End Select
            Next

            Cursor.Current = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            Cursor.Current = System.Windows.Forms.Cursors.Default
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' aggiornaPrezzi passes a percent and 100, so terzo = avanzamento * 100 / 100 = avanzamento,
    ''' and (37, 100) gives 37. A Totale of zero leaves terzo at 0, negatives are clamped to 0, and
    ''' Min keeps the bar within its maximum.
    ''' </summary>
    Private Sub aggiornaPB(ByVal avanzamento As Integer, ByVal Totale As Integer) Handles Me.CaricamentoInCorso
        Dim terzo As Integer
        If avanzamento < 0 Then avanzamento = 0
        If Totale > 0 Then terzo = CInt((avanzamento * 100) / Totale)

        frmDorvoRio.PBAvanzamento.Maximum = 100
        frmDorvoRio.PBAvanzamento.Value = Math.Min(terzo, frmDorvoRio.PBAvanzamento.Maximum)
        My.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Empties the bar once ApplicaSconto finishes successfully.
    ''' </summary>
    Private Sub fineOperazione() Handles Me.CaricamentoCompletato
        frmDorvoRio.PBAvanzamento.Maximum = 100
        frmDorvoRio.PBAvanzamento.Value = 0
    End Sub

    ''' <summary>
    ''' Both the main-keyboard period key and the keypad decimal key are swallowed, so neither
    ''' reaches the box; IsNumeric in ApplicaSconto then judges whatever separator was typed
    ''' instead.
    ''' </summary>
    Private Sub Valore_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Valore.KeyDown
        Select Case e.KeyCode
            Case Keys.OemPeriod
                e.SuppressKeyPress = True
            Case Keys.Decimal
                e.SuppressKeyPress = True
        End Select
    End Sub

    Private Sub grdArticoli_FormattingRow(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles grdArticoli.FormattingRow
        Dim ct As Integer
        For ct = grdArticoli.RootTable.Columns("PrezzoFascia1").Index To grdArticoli.RootTable.Columns("PrezzoFascia1").Index + 4
            ' The five band columns PrezzoFascia1-5, taken by position. Fill gives a discount band
            ' already as a percentage (a stored -0.25 as -25), shown as its absolute value followed
            ' by "%", "25.00%"; a zero band is no band price, which the till reads as a 0% discount,
            ' so it shows "0.00%". Masked columns are skipped, so nothing is rewritten while the
            ' update runs.
            If grdArticoli.RootTable.Columns(ct).PasswordChar = Nothing AndAlso CDec(e.Row.Cells(ct).Value) <= 0 Then
                ' Positive values, which ApplicaSconto writes for fixed prices, are not touched
                ' here and keep the grid's own formatting.
                e.Row.Cells(ct).Text = Format$(Math.Abs(CDec(e.Row.Cells(ct).Value)), "0.00") & "%"
            End If
        Next

    End Sub

    ''' <summary>
    ''' A manual reload that follows the current state of the percentage checkbox.
    ''' </summary>
    Private Sub btnAggiorna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAggiorna.Click
        AggiornaGriglia(chkVisualizzaPercentuale.Checked)
    End Sub
End Class
