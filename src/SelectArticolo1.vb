' Shows a dialog where the user picks quantities of one article across its sizes and colours. The
' constructor first fills the article code and description, then builds an unbound grid with one
' row per colour. For each size the grid has a hidden IdArticolo column, a read-only stock column
' summed for the given store, and an editable quantity column. Edits keep a running total, and
' confirming walks the quantity columns and collects every non-zero numeric entry with its
' IdArticolo into the list the caller reads. Cancelling leaves that list empty.
Imports DorvoRio.Manager
Imports DorvoRio.fendalia
Imports DorvoRio.fendalia.general
Imports DorvoRio.MyCastDB
Imports Janus.Windows.GridEX
Imports DorvoRio.Start
Imports System.Data.Common

Partial Public Class SelectArticolo1

#Region "Variabili private"
    Private GERow As GridEXRow = Nothing
    ''' <summary>
    ''' Only Chiudi adds to this list and Annulla replaces it with an empty one, so after the dialog
    ''' closes it holds either the collected picks or nothing.
    ''' </summary>
    Private lstArticolo As List(Of ArticoloSelezionato)
#End Region

#Region "Proprieta' pubbliche"

    ''' <summary>
    ''' Returns the list instance itself, holding one entry per size/colour cell given a non-zero
    ''' quantity when the dialog was confirmed.
    ''' </summary>
    Public ReadOnly Property ArticoliSelezionati() As List(Of ArticoloSelezionato)
        Get
            Return lstArticolo
        End Get
    End Property

#End Region

#Region "Overload New"

    Public Sub New(ByVal strIdArticolo As String, ByVal IdNegozio As String)

        MyBase.New()
        InitializeComponent()
        lstArticolo = New List(Of ArticoloSelezionato)
        ' CaricaArticolo must run before SelectGrid. The grid queries read the article code from
        ' txtArticolo.Text, not from strIdArticolo, so the code resolved here (or the NON TROVATO
        ' text) is what the grid searches for.
        CaricaArticolo(strIdArticolo)
        SelectGrid(strIdArticolo, IdNegozio)

    End Sub

#End Region

#Region "Metodi privati"

    ''' <summary>
    ''' Resolves strIdArticolo first as an IdArticolo through ArticoliManager.Articolo. When that
    ''' gives an empty IdArticolo, the same string is treated as an article code and its description
    ''' is read straight from the Articolo table. Errors are shown to the user and logged, and the
    ''' text boxes stay as they were.
    ''' </summary>
    Private Sub CaricaArticolo(ByVal strIdArticolo As String)

        Try

            Dim oDati As ArticoliManager.Articolo = New ArticoliManager.Articolo(strIdArticolo)
            Dim Descrizione As String = ""
            If oDati.IdArticolo <> "" Then
                txtArticolo.Text = oDati.Articolo
                txtDescrizione.Text = oDati.Descrizione
            Else
                ' GROUP BY collapses the many size/colour rows of one article code to its distinct
                ' descriptions. ExecuteScalar keeps the first column of the first row, so with
                ' differing descriptions only one is shown.
                Dim qryArticolo As String = " SELECT Descrizione FROM Articolo " & _
                                              " WHERE Articolo = @Articolo" & _
                                              " GROUP BY Descrizione"
                Using cn As DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection()
                    Dim cmdArticolo As DbCommand = NuovoCommand(qryArticolo)
                    cmdArticolo.Parameters.Add(NuovoParametro("@Articolo", tipiDati.Testo, 50))
                    cmdArticolo.Parameters("@Articolo").Value = strIdArticolo
                    cmdArticolo.Connection = cn
                    Dim oRes As Object = cmdArticolo.ExecuteScalar
                    ' ExecuteScalar returns Nothing when no row matches. A DBNull description
                    ' turns into an empty string through ToString, so it also ends up as not
                    ' found.
                    If oRes IsNot Nothing Then
                        Descrizione = oRes.ToString
                    End If

                    If Descrizione <> "" Then
                        txtArticolo.Text = strIdArticolo
                        txtDescrizione.Text = Descrizione
                    Else
                        ' With no match the code box holds NON TROVATO, and SelectGrid then
                        ' queries for that literal text as the article code.
                        txtArticolo.Text = "NON TROVATO"
                        txtDescrizione.Text = "NON TROVATO"
                    End If
                End Using
            End If


        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore nei dati dell'articolo" & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            fendalia.common.MyLog.SystemError("SelectArticolo", "Errore in SelectGrid", ex)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the grid in three passes over one connection: sizes become column triplets, colours
    ''' become the list of rows, then one stock query per colour fills each row. Index 0 is the
    ''' hidden colour. For size i counted from 0, index 1+3i holds IdArticolo, 2+3i the stock shown
    ''' and 3+3i the quantity to pick. Chiudi and the CellEdited handler depend on this layout.
    ''' </summary>
    Public Sub SelectGrid(ByVal strIdArticolo As String, ByVal IdNegozio As String)
        ' Declared outside Try so Finally can close whichever reader was open when an error was
        ' raised.
        Dim reader As DbDataReader = Nothing
        Try

            ' This query and qryQuantity both order by tblTaglia.Sequenza then Taglia. The
            ' row-filling loop below relies on stock rows arriving in the same size order as the
            ' columns.
            Dim qryTaglie As String = " SELECT Taglia FROM Articolo" & _
                                  " LEFT OUTER JOIN tblTaglia ON Articolo.Taglia = tblTaglia.Codice" & _
                                          " WHERE Articolo=@Articolo" & _
                                          " GROUP BY Articolo.Taglia, tblTaglia.Sequenza" & _
                                          " ORDER BY tblTaglia.Sequenza , Articolo.Taglia "


            Dim qryColori As String = " SELECT Colore FROM Articolo" & _
                                      " LEFT OUTER JOIN tblColore ON Articolo.Colore = tblColore.Codice" & _
                                      " WHERE Articolo=@Articolo" & _
                                      " GROUP BY Articolo.Colore , tblColore.Sequenza" & _
                                      " ORDER BY tblColore.Sequenza, Articolo.Colore "


            ' For one colour, returns one row per IdArticolo with its size and the stock summed
            ' over its Giacenza rows for the store. A size with no row here gets the filler
            ' triplet when the row is built.
            Dim qryQuantity As String = " SELECT  Articolo.IdArticolo, Taglia, tblTaglia.Sequenza, SUM(GiacenzaTotale) as Qta FROM Articolo left join Giacenza on Articolo.IdArticolo=Giacenza.IdArticolo " & _
                                        " LEFT OUTER JOIN tblTaglia ON Articolo.Taglia = tblTaglia.Codice" & _
                                        " WHERE Articolo=@Articolo AND Colore=@Colore AND Giacenza.IdNegozio=@IdNegozio " & _
                                        " GROUP BY Articolo.IdArticolo, Taglia,tblTaglia.Sequenza " & _
                                        " ORDER BY tblTaglia.Sequenza, Taglia"
            ' In unbound mode rows are added through AddItem as object arrays. Cell-level update
            ' mode commits each cell edit on its own, and Enter moves to the next cell.
            grdTagliaColore.BoundMode = Janus.Windows.GridEX.BoundMode.Unbound
            grdTagliaColore.UpdateMode = UpdateMode.CellUpdate
            grdTagliaColore.EnterKeyBehavior = Janus.Windows.GridEX.EnterKeyBehavior.NextCell

            Using cn As DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection()

                ' lst keeps the size codes in column order. Its index is the triplet index used
                ' when filling rows.
                Dim lst As New List(Of String)
                'create column grid
                Dim command1 As DbCommand = NuovoCommand(qryTaglie)
                command1.Parameters.Add(NuovoParametro("@Articolo", tipiDati.Testo, 50))
                command1.Parameters("@Articolo").Value = txtArticolo.Text
                command1.Connection = cn
                reader = command1.ExecuteReader
                ' conLight counts the sizes, which is the number of triplets in every row.
                Dim conLight As Integer = 0
                ' When the article has no sizes no column is added at all, so the later loops over
                ' quantity columns do nothing.
                If reader.HasRows Then
                    grdTagliaColore.RootTable.RowHeaders = Janus.Windows.GridEX.InheritableBoolean.True

                    grdTagliaColore.RootTable.RowHeaderWidth = 75

                    'colonna colore
                    grdTagliaColore.RootTable.Columns.Add("Colore", Janus.Windows.GridEX.ColumnType.Text, Janus.Windows.GridEX.EditType.NoEdit)
                    ' The hidden Colore column at index 0 holds the colour code, which LoadingRow
                    ' copies into the row header.
                    grdTagliaColore.RootTable.Columns(grdTagliaColore.RootTable.Columns.Count - 1).Visible = False

                    While reader.Read

                        'Col Id
                        grdTagliaColore.RootTable.Columns.Add(reader(0).ToString & "ID", Janus.Windows.GridEX.ColumnType.Text, Janus.Windows.GridEX.EditType.NoEdit)
                        grdTagliaColore.RootTable.Columns(grdTagliaColore.RootTable.Columns.Count - 1).Visible = False
                        grdTagliaColore.RootTable.Columns(grdTagliaColore.RootTable.Columns.Count - 1).AutoSizeMode = Janus.Windows.GridEX.ColumnAutoSizeMode.None
                        grdTagliaColore.RootTable.Columns(grdTagliaColore.RootTable.Columns.Count - 1).Selectable = False


                        'colonna disponibilita
                        grdTagliaColore.RootTable.Columns.Add("Disp. tg. " & reader(0).ToString, Janus.Windows.GridEX.ColumnType.Text, Janus.Windows.GridEX.EditType.NoEdit)
                        grdTagliaColore.RootTable.Columns(grdTagliaColore.RootTable.Columns.Count - 1).AutoSizeMode = Janus.Windows.GridEX.ColumnAutoSizeMode.None
                        grdTagliaColore.RootTable.Columns(grdTagliaColore.RootTable.Columns.Count - 1).Selectable = False
                        grdTagliaColore.RootTable.Columns(grdTagliaColore.RootTable.Columns.Count - 1).CellStyle.BackColor = Drawing.Color.GreenYellow

                        Dim formatcondition As GridEXFormatCondition
                        ' A stock cell showing "-" marks a size with no stock row for this colour
                        ' and is painted orange instead of green.
                        formatcondition = New GridEXFormatCondition(grdTagliaColore.RootTable.Columns(grdTagliaColore.RootTable.Columns.Count - 1), ConditionOperator.Equal, "-")
                        formatcondition.FormatStyle.BackColor = Drawing.Color.Orange
                        formatcondition.TargetColumn = grdTagliaColore.RootTable.Columns(grdTagliaColore.RootTable.Columns.Count - 1)
                        grdTagliaColore.RootTable.FormatConditions.Add(formatcondition)

                        'colonna selezione quantita
                        grdTagliaColore.RootTable.Columns.Add("Sel. tg. " & reader(0).ToString, Janus.Windows.GridEX.ColumnType.Text, Janus.Windows.GridEX.EditType.TextBox)
                        grdTagliaColore.RootTable.Columns(grdTagliaColore.RootTable.Columns.Count - 1).AutoSizeMode = Janus.Windows.GridEX.ColumnAutoSizeMode.None
                        grdTagliaColore.RootTable.Columns(grdTagliaColore.RootTable.Columns.Count - 1).Selectable = True
                        grdTagliaColore.RootTable.Columns(grdTagliaColore.RootTable.Columns.Count - 1).CellStyle.BackColor = Drawing.Color.White

                        formatcondition = New GridEXFormatCondition(grdTagliaColore.RootTable.Columns(grdTagliaColore.RootTable.Columns.Count - 1), ConditionOperator.Equal, "-")
                        formatcondition.FormatStyle.BackColor = Drawing.Color.Yellow
                        formatcondition.TargetColumn = grdTagliaColore.RootTable.Columns(grdTagliaColore.RootTable.Columns.Count - 1)
                        grdTagliaColore.RootTable.FormatConditions.Add(formatcondition)

                        lst.Add(reader(0).ToString)
                        conLight += 1
                    End While


                End If
                ' Closing the reader before the next ExecuteReader on the same connection keeps
                ' only one reader open at a time.
                reader.Close()
                reader = Nothing
                'create row grid
                Dim command2 As DbCommand = NuovoCommand(qryColori)
                command2.Parameters.Add(NuovoParametro("@Articolo", tipiDati.Testo, 50))
                command2.Parameters("@Articolo").Value = txtArticolo.Text

                Dim lstColor As New List(Of String)
                command2.Connection = cn
                reader = command2.ExecuteReader
                Dim conRig As Integer = 0
                ' conRig counts the colours, each of which may become a grid row.
                While reader.Read
                    lstColor.Add(reader(0).ToString)
                    conRig += 1
                End While
                reader.Close()
                reader = Nothing

                'insert label in grid (color)
                Dim command3 As DbCommand = NuovoCommand(qryQuantity)
                command3.Parameters.Add(NuovoParametro("@IdNegozio", tipiDati.Testo, 50))
                command3.Parameters.Add(NuovoParametro("@Articolo", tipiDati.Testo, 50))
                command3.Parameters.Add(NuovoParametro("@Colore", tipiDati.Testo, 50))
                For r As Integer = 0 To conRig - 1
                    Dim m As Integer = 0
                    command3.Parameters("@IdNegozio").Value = IdNegozio
                    command3.Parameters("@Articolo").Value = txtArticolo.Text
                    command3.Parameters("@Colore").Value = lstColor(r)
                    command3.Connection = cn
                    reader = command3.ExecuteReader
                    ' A colour with no stock row for this store adds no grid row.
                    If reader.HasRows Then

                        ' VB array bounds are inclusive, so row has 3*conLight+1 slots: the colour
                        ' plus one triplet per size. c points at the last slot written, and m at
                        ' the next size in lst still to be placed.
                        Dim row(3 * conLight) As Object
                        Dim c As Integer = 0
                        Dim id As Decimal = 0
                        row(c) = lstColor(r)

                        ' Example with lst = S, M, L and one stock row for M with IdArticolo 101
                        ' and Qta 4. S gets Nothing, "-", "-" in slots 1-3, and M gets 101, 4, 0
                        ' in slots 4-6, making m 2. The padding loop then writes Nothing, "-", "-"
                        ' into slots 7-9.
                        While reader.Read
                            id = CDec(reader("IDArticolo"))
                            ' A null total fills its size's triplet with "-" and advances m like a
                            ' matched size.
                            If reader("Qta") Is Convert.DBNull Then
                                ' Unlike the branch below, a matching size here still stores its
                                ' IdArticolo, but its stock and quantity cells both get "-", so
                                ' Chiudi skips it.
                                For mm As Integer = m To conLight - 1
                                    c += 1
                                    If reader("Taglia").ToString = lst(mm) Then
                                        row(c) = CDec(reader("IDArticolo"))
                                    Else
                                        row(c) = Nothing
                                    End If
                                    c += 1
                                    row(c) = "-"
                                    c += 1
                                    row(c) = "-"
                                    If reader("Taglia").ToString = lst(mm) Then
                                        m = mm + 1
                                        Exit For
                                    End If
                                Next
                            Else
                                ' Sizes in lst before the matching one get the filler triplet. The
                                ' match stores IdArticolo, the stock total and a starting pick of
                                ' 0, then moves m past it.
                                For mm As Integer = m To conLight - 1

                                    If reader("Taglia").ToString = lst(mm) Then
                                        c += 1
                                        row(c) = CDec(reader("IDArticolo"))
                                        c += 1
                                        ' CInt rounds a fractional total to the nearest integer,
                                        ' with halves going to the even one.
                                        row(c) = CInt(reader("Qta"))
                                        c += 1
                                        row(c) = 0
                                        m = mm + 1
                                        Exit For
                                    Else
                                        c += 1
                                        row(c) = Nothing
                                        c += 1
                                        row(c) = "-"
                                        c += 1
                                        row(c) = "-"
                                    End If


                                Next

                            End If

                        End While
                        'completo gli altri valori nella riga
                        For mm1 As Integer = m To conLight - 1

                            ' Sizes after the last match are padded with an empty IdArticolo
                            ' and "-" marks, so every row has a full set of triplets.
                            c += 1
                            row(c) = Nothing
                            c += 1
                            row(c) = "-"
                            c += 1
                            row(c) = "-"
                        Next
                        ' The array order matches the column order built above, colour first and
                        ' then the triplets.
                        grdTagliaColore.AddItem(row)

                    End If
                    reader.Close()
                    reader = Nothing
                Next

            End Using


        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore durtante la la creazione della griglia" & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            fendalia.common.MyLog.SystemError("SelectArticolo", "Errore in SelectGrid", ex)
        Finally
            ' Only a reader left open by an exception reaches this close, since the normal path
            ' sets reader to Nothing after closing it.
            If reader IsNot Nothing AndAlso reader.IsClosed = False Then reader.Close()
        End Try

    End Sub


#End Region

#Region "Chiudi e annulla"

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Chiudi()

    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click

        Annulla()

    End Sub

    ''' <summary>
    ''' For each row, visits every third column from index 3, which under SelectGrid's layout is a
    ''' quantity column, and reads the IdArticolo two columns to its left. Cells that are empty, "-"
    ''' or "0", or whose IdArticolo is Nothing, are skipped. Every other numeric value becomes one
    ''' ArticoloSelezionato. A non-numeric value throws, and the catch asks whether to close anyway.
    ''' On Yes the dialog closes as OK, keeping the entries collected before that cell.
    ''' </summary>
    Private Sub Chiudi()

        Try

            ' Cleared first so that confirming again after answering No does not add the same
            ' picks twice.
            lstArticolo.Clear()
            For r As Integer = 0 To grdTagliaColore.GetRows.Count - 1
                For c As Integer = 3 To grdTagliaColore.RootTable.Columns.Count - 1 Step 3
                    ' Only quantity column keys start with Sel, so a column out of step with the
                    ' triplet layout is passed over.
                    If grdTagliaColore.RootTable.Columns(c).Key.Substring(0, 3) = "Sel" Then
                        If grdTagliaColore.GetRows(r).Cells(c - 2).Value Is Nothing Then
                            Continue For
                        Else
                            If grdTagliaColore.GetRows(r).Cells(c).Value IsNot Nothing AndAlso grdTagliaColore.GetRows(r).Cells(c).Value.ToString <> "-" Then
                                If grdTagliaColore.GetRows(r).Cells(c).Value.ToString = "0" Then
                                    Continue For
                                End If
                                If grdTagliaColore.GetRows(r).Cells(c).Value.ToString = "" Then
                                    Continue For
                                End If
                                'success 
                                If IsNumeric(grdTagliaColore.GetRows(r).Cells(c).Value) Then
                                    ' The IdArticolo travels as the text of the hidden cell. The
                                    ' quantity goes through its string form into a Decimal, so a
                                    ' value like 2.5 is kept unrounded here.
                                    lstArticolo.Add(New ArticoloSelezionato(grdTagliaColore.GetRows(r).Cells(c - 2).Value.ToString, CDec(grdTagliaColore.GetRows(r).Cells(c).Value.ToString)))
                                Else
                                    Throw New Exception("La quantità deve essere numerica")
                                End If

                            End If
                        End If
                    End If
                Next
            Next

            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            If frmMsgBox.MostraMessaggio("Alcuni dati non sono corretti." & vbCrLf & "Chiudere la finestra?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then
                DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If

        End Try

    End Sub

    ''' <summary>
    ''' The list is replaced rather than cleared, so the caller reading ArticoliSelezionati gets an
    ''' empty selection, and DialogResult Abort marks the dialog as cancelled.
    ''' </summary>
    Private Sub Annulla()
        DialogResult = Windows.Forms.DialogResult.Abort
        lstArticolo = New List(Of ArticoloSelezionato)
        Me.Close()

    End Sub

    Private Sub SelectDialog_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' F4 acts like the Annulla button and F10 like OK.
        Select Case e.KeyCode
            Case Keys.F4
                Me.Annulla()
            Case Keys.F10
                Me.Chiudi()
        End Select

    End Sub

#End Region

    Private Sub SelectDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Registers the form with the main window's VisualStyleManager1 so it takes the shared
        ' visual style, then gives the grid the focus.
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        grdTagliaColore.Select()

    End Sub

    ''' <summary>
    ''' Recomputes the total from scratch after every edit, with the same cell filters as Chiudi but
    ''' reading each cell's Text. A non-numeric cell shows #### and stops the sum. Convert.ToInt32
    ''' rounds the decimal sum with halves to even, so picks of 1.5 and 1 show 2.
    ''' </summary>
    Private Sub grdTagliaColore_CellEdited(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles grdTagliaColore.CellEdited

        Dim quantita As Decimal = 0
        For r As Integer = 0 To grdTagliaColore.GetRows.Count - 1
            For c As Integer = 3 To grdTagliaColore.RootTable.Columns.Count - 1 Step 3
                If grdTagliaColore.RootTable.Columns(c).Key.Substring(0, 3) = "Sel" Then
                    If grdTagliaColore.GetRows(r).Cells(c - 2).Value Is Nothing Then
                        Continue For
                    Else
                        If grdTagliaColore.GetRows(r).Cells(c).Value IsNot Nothing AndAlso grdTagliaColore.GetRows(r).Cells(c).Value.ToString <> "-" Then
                            If grdTagliaColore.GetRows(r).Cells(c).Value.ToString = "0" Then
                                Continue For
                            End If
                            If grdTagliaColore.GetRows(r).Cells(c).Value.ToString = "" Then
                                Continue For
                            End If
                            'success 
                            If IsNumeric(grdTagliaColore.GetRows(r).Cells(c).Text) Then
                                quantita += (CDec(grdTagliaColore.GetRows(r).Cells(c).Text))
                            Else
                                txtTotale.Text = "####"
                                Exit Sub
                            End If

                        End If
                    End If
                End If
            Next
        Next
        txtTotale.Text = CStr(Convert.ToInt32(quantita))
    End Sub

    Private Sub grdTagliaColore_CellUpdated(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles grdTagliaColore.CellUpdated
        ' Blanks any entry that IsNumeric rejects, "-" included. Format then re-evaluates the
        ' row's format conditions so the colours follow the new value.
        If Not IsNumeric(grdTagliaColore.GetRow.Cells(e.Column.Index).Text) Then
            grdTagliaColore.GetRow.Cells(e.Column.Index).Text = ""
        End If
        grdTagliaColore.CurrentRow.Format()
    End Sub

    Private Sub grdTagliaColore_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTagliaColore.CurrentCellChanged
        ' Ends the pending edit on the current row when the current cell changes and reapplies its
        ' formatting.
        grdTagliaColore.CurrentRow.EndEdit()
        grdTagliaColore.CurrentRow.Format()
    End Sub

    Private Sub grdTagliaColore_LoadingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles grdTagliaColore.LoadingRow
        ' Cells(0) is the hidden Colore column, so each row header reads col. followed by the
        ' colour code.
        e.Row.RowHeaderText = "col. " & e.Row.Cells(0).Text
    End Sub

    Private Sub grdTagliaColore_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles grdTagliaColore.FormattingRow

    End Sub

    ''' <summary>
    ''' Pairs an IdArticolo, taken as text from the hidden ID cell, with the quantity picked for it.
    ''' Both values are set only in the constructor.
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
