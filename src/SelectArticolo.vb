' Shows an article model as a grid of sizes by colours for one shop, so the user can type how many
' pieces of each variant to pick. The constructor first fills the code and description fields
' through CaricaArticolo, then SelectGrid builds and fills the grid. SelectGrid reads the model
' code from txtArticolo.Text, so it depends on that order. Editing a Sel cell recalculates the
' total. OK or Enter gathers the non-zero numeric Sel cells into ArticoliSelezionati. Cancel or
' Escape empties that list and returns Abort.
Imports System.Data.Common
Imports DorvoRio.fendalia.common
Public Class SelectArticolo
    Dim GERow As Janus.Windows.GridEX.GridEXRow = Nothing
    Private mMostraResi As Boolean
    Private mCercaResi As Boolean = False
    Private mPermettiNuovo As Boolean = False
    Private mIDArticoloNuovo As String
    Private mStrSqlRicercaIDArticoloSimile As String
    ''' <summary>
    ''' Rebuilt by Chiudi and replaced with a new empty list by Annulla. A caller should read
    ''' ArticoliSelezionati after the dialog closes, since a reference taken earlier may no longer
    ''' be the current list.
    ''' </summary>
    Private lstArticolo As New List(Of ArticoloSelezionato)

    Public ReadOnly Property ArticoliSelezionati() As List(Of ArticoloSelezionato)
        Get
            Return lstArticolo
        End Get
    End Property

    ''' <summary>
    ''' The model code comes from txtArticolo.Text, not from strIdArticolo. Columns are built from
    ''' distinct sizes, rows from distinct colours, and then each colour row is filled from the
    ''' variants found for it.
    ''' </summary>
    Public Sub SelectGrid(ByVal strIdArticolo As String, ByVal IdNegozio As String)
        Dim r As DbDataReader = Nothing

        Try
            Dim i, j, c As Integer
            Dim strSqlTaglia, strSqlColore, strSqlArticolo As String
            Dim cmdColore, cmdArticolo, cmdTaglia As DbCommand

            ' GROUP BY acts as DISTINCT, so each size and each colour of the model appears once,
            ' in sorted order.
            strSqlTaglia = " SELECT Taglia FROM Articolo  WHERE Articolo=@Articolo GROUP BY taglia ORDER BY taglia "
            strSqlColore = " SELECT Colore FROM Articolo  WHERE Articolo=@Articolo GROUP BY Colore ORDER BY Colore "
            ' The shop filter sits in the join condition rather than in WHERE. A variant with no
            ' stock record in that shop still comes back, with a null Qta.
            strSqlArticolo = " SELECT Articolo.IdArticolo, Taglia, GiacenzaTotale as Qta FROM Articolo left join Giacenza on Articolo.IdArticolo=Giacenza.IdArticolo AND Giacenza.IdNegozio=@IdNegozio WHERE Articolo=@Articolo AND Colore=@Colore GROUP BY Articolo.IdArticolo, Taglia, GiacenzaTotale"

            Using cnTmp As DbConnection = SQLDatabase.getNewOpenConnection
                'Creo Riga per Taglia
                cmdTaglia = MyCastDB.NuovoCommand(strSqlTaglia)
                cmdTaglia.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", MyCastDB.tipiDati.Testo, 50))
                cmdTaglia.Parameters("@Articolo").Value = txtArticolo.Text
                cmdTaglia.Connection = cnTmp
                r = cmdTaglia.ExecuteReader
                While r.Read
                    ' Each size gets three adjacent columns: a hidden ID column, then Disp, then
                    ' Sel. For size "M" these are "MID", "MDisp" and "MSel". Chiudi finds the
                    ' article ID at two columns to the left of each Sel column, so this order must
                    ' not change.
                    grdTagliaColore.Columns.Add(r.Item(0).ToString + "ID", r.Item(0).ToString + "ID")
                    grdTagliaColore.Columns(grdTagliaColore.Columns.Count - 1).Visible = False
                    grdTagliaColore.Columns.Add(r.Item(0).ToString + "Disp", r.Item(0).ToString + " Disp")
                    grdTagliaColore.Columns.Add(r.Item(0).ToString + "Sel", r.Item(0).ToString + " Sel")
                End While
                r.Close()
                r = Nothing

                'Creo righe per colore
                cmdColore = MyCastDB.NuovoCommand(strSqlColore)
                cmdColore.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", MyCastDB.tipiDati.Testo, 50))
                cmdColore.Parameters("@Articolo").Value = txtArticolo.Text
                cmdColore.Connection = cnTmp
                r = cmdColore.ExecuteReader
                ' i ends up as the number of colour rows and becomes the upper bound of the fill
                ' loop below.
                i = 0
                While r.Read
                    grdTagliaColore.Rows.Add()
                    grdTagliaColore.Rows(i).HeaderCell.Value = r.Item(0).ToString
                    i = i + 1
                End While
                r.Close()
                r = Nothing

                'Per ogni riga estrapolo gli articoli e agiungo alla riga se è tra quelli da mostrare
                cmdArticolo = MyCastDB.NuovoCommand(strSqlArticolo)
                cmdArticolo.Parameters.Add(MyCastDB.NuovoParametro("@IdNegozio", MyCastDB.tipiDati.Testo, 50))
                cmdArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", MyCastDB.tipiDati.Testo, 50))
                cmdArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Colore", MyCastDB.tipiDati.Testo, 50))

                ' Every cell of the row starts read-only and red. Only the sizes that exist for
                ' this colour are overwritten below, so missing size/colour combinations stay red
                ' and cannot be edited.
                For j = 0 To i - 1
                    For c = 0 To grdTagliaColore.Columns.Count - 1
                        grdTagliaColore.Rows(j).Cells(c).ReadOnly = True
                        grdTagliaColore.Rows(j).Cells(c).Style.BackColor = Color.Red
                    Next
                    cmdArticolo.Parameters("@IdNegozio").Value = IdNegozio
                    cmdArticolo.Parameters("@Articolo").Value = txtArticolo.Text
                    cmdArticolo.Parameters("@Colore").Value = grdTagliaColore.Rows(j).HeaderCell.Value
                    cmdArticolo.Connection = cnTmp
                    r = cmdArticolo.ExecuteReader
                    While r.Read
                        ' No stock record for this shop: Disp shows "-" in orange, and Sel shows
                        ' "-" but stays editable in yellow, so the variant can still be chosen.
                        If r.Item("Qta") Is Convert.DBNull Then
                            grdTagliaColore.Rows(j).Cells(r.Item("Taglia").ToString + "ID").Value = CDec(r.Item("IDArticolo"))
                            grdTagliaColore.Rows(j).Cells(r.Item("Taglia").ToString + "Disp").Value = "-"
                            grdTagliaColore.Rows(j).Cells(r.Item("Taglia").ToString + "Disp").Style.BackColor = Color.Orange
                            grdTagliaColore.Rows(j).Cells(r.Item("Taglia").ToString + "Sel").Value = "-"
                            grdTagliaColore.Rows(j).Cells(r.Item("Taglia").ToString + "Sel").ReadOnly = False
                            grdTagliaColore.Rows(j).Cells(r.Item("Taglia").ToString + "sel").Style.BackColor = Color.Yellow
                        Else
                            ' With a stock record, Disp shows the quantity in light green and Sel
                            ' starts at 0 in white. Chiudi skips a Sel cell left at 0.
                            grdTagliaColore.Rows(j).Cells(r.Item("Taglia").ToString + "ID").Value = CDec(r.Item("IDArticolo"))
                            grdTagliaColore.Rows(j).Cells(r.Item("Taglia").ToString + "Disp").Value = CInt(r.Item("Qta"))
                            grdTagliaColore.Rows(j).Cells(r.Item("Taglia").ToString + "Disp").Style.BackColor = Color.LightGreen
                            grdTagliaColore.Rows(j).Cells(r.Item("Taglia").ToString + "Sel").Value = 0
                            grdTagliaColore.Rows(j).Cells(r.Item("Taglia").ToString + "Sel").Style.BackColor = Color.White
                            grdTagliaColore.Rows(j).Cells(r.Item("Taglia").ToString + "Sel").ReadOnly = False
                        End If
                    End While
                    r.Close()
                    r = Nothing
                Next

                ' Widths are fitted only after all values are in, so they match the final content.
                For c = 0 To grdTagliaColore.Columns.Count - 1
                    grdTagliaColore.AutoResizeColumn(c)
                Next
            End Using

        Catch ex As Exception
            ' On any failure the error is shown and logged, and the grid keeps whatever columns
            ' and rows were built before it.
            frmMsgBox.MostraMessaggio("Errore durtante la la creazione della griglia" & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            MyLog.SystemError("SelectArticolo", "Errore in SelectGrid", ex)
        Finally
            ' Closes a reader that an exception left open. The connection itself is released by
            ' the Using block.
            If r IsNot Nothing AndAlso r.IsClosed = False Then
                r.Close()
            End If
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Chiudi()
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Annulla()
    End Sub

    Public Sub New(ByVal strIdArticolo As String, ByVal IdNegozio As String)

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        ' CaricaArticolo must run first, because SelectGrid takes its model code from the text box
        ' that CaricaArticolo fills.
        CaricaArticolo(strIdArticolo)
        SelectGrid(strIdArticolo, IdNegozio)

    End Sub

    ''' <summary>
    ''' Treats the argument first as an article ID. If no article is found (empty IdArticolo), it
    ''' treats it as a model code and looks up a description. For example, with "ABC" the query
    ''' returns the description of the first group. A null result turns into "" through
    ''' Convert.ToString, and both fields then show "NON TROVATO".
    ''' </summary>
    Private Sub CaricaArticolo(ByVal strIdArticolo As String)
        Try
            Dim articolo As New Manager.ArticoliManager.Articolo(strIdArticolo)
            If articolo.IdArticolo <> "" Then
                txtArticolo.Text = articolo.Articolo
                txtDescrizione.Text = articolo.Descrizione
            Else
                Dim strSqlArticolo As String
                Dim cmdArticolo As DbCommand
                Dim strDescrizione As String

                strSqlArticolo = " SELECT Descrizione FROM Articolo  WHERE Articolo = @Articolo GROUP BY Descrizione"

                Using cnTmp As DbConnection = SQLDatabase.getNewOpenConnection
                    cmdArticolo = MyCastDB.NuovoCommand(strSqlArticolo)
                    cmdArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", MyCastDB.tipiDati.Testo, 50))
                    cmdArticolo.Parameters("@Articolo").Value = strIdArticolo
                    cmdArticolo.Connection = cnTmp
                    strDescrizione = Convert.ToString(cmdArticolo.ExecuteScalar)

                    If strDescrizione <> "" Then
                        txtArticolo.Text = strIdArticolo
                        txtDescrizione.Text = strDescrizione
                    Else
                        txtArticolo.Text = "NON TROVATO"
                        txtDescrizione.Text = "NON TROVATO"
                    End If
                End Using
            End If
        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore nei dati dell'articolo" & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            MyLog.SystemError("SelectArticolo", "Errore in SelectGrid", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Scans every Sel column, chosen by its name suffix. Cells that are Nothing, "-", "0" or empty
    ''' are skipped. A numeric cell is added with the ID from column j-2. For example, "3" in "MSel"
    ''' at index 2 becomes an ArticoloSelezionato with the ID read from "MID" at index 0 and
    ''' quantity 3.
    ''' </summary>
    Private Sub Chiudi()
        Try
            Dim i, j As Integer

            ' Cleared first so that repeated OK presses never duplicate entries.
            lstArticolo.Clear()
            For i = 0 To grdTagliaColore.Rows.Count - 1
                For j = 0 To grdTagliaColore.Columns.Count - 1
                    If grdTagliaColore.Columns(j).Name.Substring(grdTagliaColore.Columns(j).Name.Length - 3, 3) = "Sel" Then
                        If grdTagliaColore.Rows(i).Cells(j).Value Is Nothing Then
                        ElseIf grdTagliaColore.Rows(i).Cells(j).Value.ToString = "-" Or grdTagliaColore.Rows(i).Cells(j).Value.ToString = "0" Or grdTagliaColore.Rows(i).Cells(j).Value.ToString = "" Then
                        ElseIf IsNumeric(grdTagliaColore.Rows(i).Cells(j).Value) Then
                            lstArticolo.Add(New ArticoloSelezionato(grdTagliaColore.Rows(i).Cells(j - 2).Value.ToString, _
                                            CDec(grdTagliaColore.Rows(i).Cells(j).Value.ToString)))
                        Else
                            ' Caught by this method's own Catch. On Yes the dialog closes with OK
                            ' and keeps only the entries collected before the bad cell. On No the
                            ' form stays open for correction.
                            Throw New Exception("La quantità deve essere numerica")
                        End If
                    End If
                Next
            Next
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            If frmMsgBox.MostraMessaggio("Alcuni dati non sono corretti." & vbCrLf & "Chiudere la finestra?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                Exit Sub
            End If
        End Try
    End Sub

    ''' <summary>
    ''' The list is replaced, not just cleared, so after Abort the caller sees no selections.
    ''' </summary>
    Private Sub Annulla()
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        lstArticolo = New List(Of ArticoloSelezionato)
        Me.Close()
    End Sub

    Private Sub SelectArticolo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Annulla()
            Case Keys.Enter
                Chiudi()
        End Select
    End Sub

    Private Sub SelectArticolo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
    End Sub

    Private Sub SelectArticolo_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Set on Shown rather than in the constructor, so ownership applies once the form is on
        ' screen.
        Owner = frmDorvoRio
    End Sub

    Private Sub grdTagliaColore_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdTagliaColore.CellContentClick

    End Sub

    ''' <summary>
    ''' Recalculates the whole total on every change instead of adjusting it by the difference. It
    ''' also runs while SelectGrid writes cell values.
    ''' </summary>
    Private Sub grdTagliaColore_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdTagliaColore.CellValueChanged
        Dim i, j As Integer
        ' Nothing for a Decimal means 0, so the sum starts at zero.
        Dim Somma As Decimal = Nothing

        For i = 0 To grdTagliaColore.Rows.Count - 1
            For j = 0 To grdTagliaColore.Columns.Count - 1
                If grdTagliaColore.Columns(j).Name.Substring(grdTagliaColore.Columns(j).Name.Length - 3, 3) = "Sel" Then
                    If grdTagliaColore.Rows(i).Cells(j).Value Is Nothing Then
                    ElseIf grdTagliaColore.Rows(i).Cells(j).Value.ToString = "-" Or grdTagliaColore.Rows(i).Cells(j).Value.ToString = "0" Or grdTagliaColore.Rows(i).Cells(j).Value.ToString = "" Then
                    ElseIf IsNumeric(grdTagliaColore.Rows(i).Cells(j).Value) Then
                        Somma = Somma + CDec(grdTagliaColore.Rows(i).Cells(j).Value)
                    Else
                        ' A single non-numeric Sel cell replaces the total with "####" and stops
                        ' the scan.
                        txtTotale.Text = "####"
                        Exit Sub
                    End If
                End If
            Next
        Next
        ' Convert.ToInt32 rounds half to even, so a sum of 2.5 shows as 2 and 3.5 shows as 4.
        txtTotale.Text = Convert.ToInt32(Somma)
    End Sub

    ''' <summary>
    ''' An immutable pair of article ID and chosen quantity, created only by Chiudi.
    ''' </summary>
    Public Class ArticoloSelezionato
        Private mIdArticolo As String
        Private mQuantita As Decimal

        Public Sub New(ByVal strIdArticolo As String, ByVal Quantita As Decimal)
            mIdArticolo = strIdArticolo
            mQuantita = Quantita
        End Sub

        Public ReadOnly Property IdArticolo() As String
            Get
                Return mIdArticolo
            End Get
        End Property

        Public ReadOnly Property Quantita() As Decimal
            Get
                Return mQuantita
            End Get
        End Property
    End Class
End Class
