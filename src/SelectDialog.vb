''' <summary>
''' A modal picker that runs a caller-supplied database command, shows the result in a Janus GridEX
''' with filter row, and exposes the chosen row's cells through read-only properties. Each
''' constructor stores its options and then calls SelectGrid; the Load handler may close the dialog
''' straight away when the result has too few rows, and otherwise sets up filtering, buttons and a
''' one-shot beep timer. Grid selection changes update the shared GERow field, which every
''' ...ArticoloSelezionato property reads. The dialog ends with OK through Chiudi, a double-click or
''' a return picked in frmResoSC, or with Abort through Annulla or a cancelled return search.
''' </summary>
Public Class SelectDialog
    ''' <summary>
    ''' Row the caller gets back; set by SelectionChanged, or by Load when exactly one row exists,
    ''' and left Nothing when nothing is picked.
    ''' </summary>
    Private GERow As Janus.Windows.GridEX.GridEXRow = Nothing

    ''' <summary>
    ''' Controls both the return button and the F8 shortcut.
    ''' </summary>
    Private mMostraResi As Boolean
    ''' <summary>
    ''' When True, a result of zero or one rows makes Load close the dialog without waiting for the
    ''' user.
    ''' </summary>
    Private mMostraPiuDiUnaRiga As Boolean
    ''' <summary>
    ''' Becomes True as soon as the return search is opened, even if that search is then cancelled.
    ''' </summary>
    Private mCercaResi As Boolean = False
    ''' <summary>
    ''' True only when the caller asked for it and the configuration also allows it.
    ''' </summary>
    Private mPermettiNuovo As Boolean = False
    Private mIDArticoloNuovo As String
    Private mArticoloReso As Manager.ScontrinoManager.ArticoloReso
    Private mStrSqlRicercaIDArticoloSimile As String
    Private mNegozio As String = Nothing
    ''' <summary>
    ''' Beep request; cleared on every closing path so a pending timer tick stays silent.
    ''' </summary>
    Private mSuona As Boolean = False
    Private mSuonoForte As Boolean = False

    Public ReadOnly Property CercaResi As Boolean
        Get
            Return mCercaResi
        End Get
    End Property
    ''' <summary>
    ''' Returns Nothing when a returned item was chosen, so callers can tell the two outcomes apart.
    ''' A cell whose Value is Nothing makes ToString throw, and the Catch turns that into Nothing
    ''' too.
    ''' </summary>
    Public ReadOnly Property IDArticoloSelezionato As String
        Get
            Try
                If mArticoloReso Is Nothing Then
                    If GERow Is Nothing OrElse GERow.Cells("IDArticolo") Is Nothing Then Return Nothing
                    Return GERow.Cells("IDArticolo").Value.ToString
                Else
                    Return Nothing
                End If
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Filled only by MostraResi, from the frmResoSC result; Nothing otherwise.
    ''' </summary>
    Public ReadOnly Property ArticoloReso As Manager.ScontrinoManager.ArticoloReso
        Get
            Try
                Return mArticoloReso
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property

    ''' <summary>
    ''' A DBNull cell gives an empty string here, while a missing row gives Nothing.
    ''' </summary>
    Public ReadOnly Property ArticoloSelezionato As String
        Get
            Try
                If GERow Is Nothing OrElse GERow.Cells("Articolo") Is Nothing Then Return Nothing
                Return GERow.Cells("Articolo").Value.ToString
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property

    Public ReadOnly Property TagliaArticoloSelezionato As String
        Get
            Try
                If GERow Is Nothing OrElse GERow.Cells("Taglia") Is Nothing Then Return Nothing
                Return GERow.Cells("Taglia").Value.ToString
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property
    ''' <summary>
    ''' DBNull or a non-numeric value fails the CType and yields 0, the same as no row at all.
    ''' </summary>
    Public ReadOnly Property PrezzoArticoloSelezionato As Decimal
        Get
            Try
                If GERow Is Nothing OrElse GERow.Cells("Prezzo") Is Nothing Then Return 0
                Return CType(GERow.Cells("Prezzo").Value, Decimal)
            Catch ex As Exception
                Return 0
            End Try
        End Get
    End Property
    Public ReadOnly Property ColoreArticoloSelezionato As String
        Get
            Try
                If GERow Is Nothing OrElse GERow.Cells("Colore") Is Nothing Then Return Nothing
                Return GERow.Cells("Colore").Value.ToString
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property
    Public ReadOnly Property StagioneArticoloSelezionato As String
        Get
            Try
                If GERow Is Nothing OrElse GERow.Cells("Stagione") Is Nothing Then Return Nothing
                Return GERow.Cells("Stagione").Value.ToString
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property
    Public ReadOnly Property BarcodeArticoloSelezionato As String
        Get
            Try
                If GERow Is Nothing OrElse GERow.Cells("Barcode") Is Nothing Then Return Nothing
                Return GERow.Cells("Barcode").Value.ToString
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property

    Public ReadOnly Property rigaSelezionata As Janus.Windows.GridEX.GridEXRow
        Get
            Try
                Return GERow
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Fills a DataTable from cmdSelect, adds one read-only text column per result column, formats
    ''' the known keys and then binds the table. Errors are logged and leave the grid partly built
    ''' rather than being raised to the constructor.
    ''' </summary>
    Public Sub SelectGrid(ByVal cmdSelect As Data.Common.DbCommand, Optional ByVal ColumnsVisible() As Boolean = Nothing)
        Try
            Dim mSelectTable As New Data.DataTable("Select")
            Dim mDbDataAdapter As Data.Common.DbDataAdapter
            ' The adapter is built from the command before its connection is set; the connection
            ' is attached inside the Using so Fill runs while it is open.
            mDbDataAdapter = MyCastDB.NuovoDataAdapter(cmdSelect)

            Using mConn As Data.Common.DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection
                cmdSelect.Connection = mConn
                mDbDataAdapter.Fill(mSelectTable)

                Dim C As Integer
                For C = 0 To mSelectTable.Columns.Count - 1
                    GridEX.RootTable.Columns.Add(mSelectTable.Columns(C).ColumnName, Janus.Windows.GridEX.ColumnType.Text, Janus.Windows.GridEX.EditType.NoEdit)
                    ' Visibility is applied only where the array has an entry; with 3 flags and 5
                    ' columns, columns 3 and 4 keep their default visibility.
                    If ColumnsVisible Is Nothing OrElse C > ColumnsVisible.GetUpperBound(0) Then
                    Else
                        GridEX.RootTable.Columns(C).Visible = ColumnsVisible(C)
                    End If

                    GridEX.RootTable.Columns(C).AutoSizeMode = Janus.Windows.GridEX.ColumnAutoSizeMode.None
                    GridEX.RootTable.Columns(C).Selectable = True
                    GridEX.RootTable.Columns(C).SelectableCells = Janus.Windows.GridEX.SelectableCells.CurrentRow

                    ' Sistema Didascalie colonne
                    If (Not GridEX.RootTable.Columns(C).Caption.ToLower = "descrizione") AndAlso GridEX.RootTable.Columns(C).Caption.StartsWith("desc") Then
                        ' Strips the prefix from captions such as "descTaglia", giving "Taglia"; a
                        ' column named exactly "descrizione" keeps its caption.
                        GridEX.RootTable.Columns(C).Caption = GridEX.RootTable.Columns(C).Caption.Replace("desc", "")
                    End If

                    ' Sistema formattazione colonne
                    If GridEX.RootTable.Columns(C).Key = "Prezzo" Then
                        ' Prices show two decimals, aligned right.
                        GridEX.RootTable.Columns(C).FormatString = "n2"
                        GridEX.RootTable.Columns(C).DefaultValue = "0"
                        GridEX.RootTable.Columns(C).TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
                        GridEX.RootTable.Columns(C).HeaderAlignment = Janus.Windows.GridEX.TextAlignment.Center
                    End If

                    If GridEX.RootTable.Columns(C).Key = "Giacenza" Then
                        GridEX.RootTable.Columns(C).FormatString = "n0"
                        GridEX.RootTable.Columns(C).DefaultValue = "0"
                        GridEX.RootTable.Columns(C).TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
                        GridEX.RootTable.Columns(C).HeaderAlignment = Janus.Windows.GridEX.TextAlignment.Center

                        ' Zero-stock rows are drawn gray on light yellow so they stay selectable
                        ' but stand out.
                        Dim NoCountCondition As New Janus.Windows.GridEX.GridEXFormatCondition(GridEX.RootTable.Columns("Giacenza"), Janus.Windows.GridEX.ConditionOperator.Equal, 0)
                        NoCountCondition.FormatStyle.ForeColor = Color.Gray
                        NoCountCondition.FormatStyle.BackColor = Color.LightYellow
                        NoCountCondition.FormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.UseAlpha
                        NoCountCondition.FormatStyle.Alpha = 100
                        NoCountCondition.FormatStyle.FontBold = Janus.Windows.GridEX.TriState.False
                        GridEX.RootTable.FormatConditions.Add(NoCountCondition)

                    End If

                    If GridEX.RootTable.Columns(C).Key = "Articolo" Then
                        ' Article codes filter by prefix, while Load sets Contains for every other
                        ' column.
                        GridEX.RootTable.Columns(C).FilterRowComparison = Janus.Windows.GridEX.ConditionOperator.StartsWith
                    End If

                Next
                ' After the For loop C equals the column count, so C - 1 is the last column; with
                ' 5 columns only column 4 is sized to its cells.
                GridEX.RootTable.Columns(C - 1).AutoSizeMode = Janus.Windows.GridEX.ColumnAutoSizeMode.AllCellsBased
                ' Binding comes after the columns are defined so the grid uses the layout built
                ' above instead of generating its own.
                GridEX.DataSource = mSelectTable
                GridEX.AutoSizeColumns()
                GridEX.RowFormatStyle.Alpha = 100
                GridEX.RowFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.UseAlpha
            End Using
            mDbDataAdapter = Nothing
            mSelectTable = Nothing
        Catch ex As Exception
            Call fendalia.common.MyLog.SystemError("SelectDialog", "Errore in SelectGrid", ex)
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Call Chiudi()
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Call Annulla()
    End Sub

    ''' <summary>
    ''' InitializeComponent must run before SelectGrid because SelectGrid fills the designer-created
    ''' GridEX; this overload never offers article creation.
    ''' </summary>
    Public Sub New(ByVal CmdString As Data.Common.DbCommand, ByVal ColumnsVisible() As Boolean,
                   Optional ByVal MostraResi As Boolean = True,
                   Optional ByVal negozio As String = Nothing,
                   Optional ByVal emettiSuono As Boolean = False, Optional ByVal suonoForte As Boolean = False,
                   Optional ByVal MostraPiùDiUnaRiga As Boolean = True)

        ' La chiamata è richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent()
        mArticoloReso = Nothing
        mMostraResi = MostraResi
        mPermettiNuovo = False
        mIDArticoloNuovo = ""
        mNegozio = negozio
        mSuona = emettiSuono
        mSuonoForte = suonoForte
        mMostraPiuDiUnaRiga = MostraPiùDiUnaRiga
        Call SelectGrid(CmdString, ColumnsVisible)
    End Sub

    ''' <summary>
    ''' Same as the other overload, plus the option to create a new article and the SQL used to look
    ''' up a similar article id.
    ''' </summary>
    Public Sub New(ByVal CmdString As Data.Common.DbCommand, ByVal ColumnsVisible() As Boolean, ByVal blnCreaNuovo As Boolean, ByVal strIDArticoloNuovo As String, ByVal strQueryPerIdArticoloSimile As String,
                    Optional ByVal MostraResi As Boolean = True, Optional ByVal Titolo As String = "",
                   Optional ByVal negozio As String = Nothing,
                   Optional ByVal emettiSuono As Boolean = False, Optional ByVal suonoForte As Boolean = False,
                   Optional ByVal MostraPiùDiUnaRiga As Boolean = True)

        ' La chiamata è richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent()


        mArticoloReso = Nothing
        ' An empty title keeps the caption set by the designer.
        If Titolo <> "" Then Me.Text = Titolo
        mMostraResi = MostraResi
        ' Both this argument and the configuration flag must be True for the create button to
        ' appear in Load.
        mPermettiNuovo = blnCreaNuovo And Manager.CFGManager.NuovoArticoloDaScontrino
        mIDArticoloNuovo = strIDArticoloNuovo
        mStrSqlRicercaIDArticoloSimile = strQueryPerIdArticoloSimile
        mNegozio = negozio
        mSuona = emettiSuono
        mSuonoForte = suonoForte
        mMostraPiuDiUnaRiga = MostraPiùDiUnaRiga
        Call SelectGrid(CmdString, ColumnsVisible)
    End Sub

    ''' <summary>
    ''' GridEX.Row = -1 means no current row; the user is then asked to confirm, and a Yes still
    ''' returns OK, so callers must check the selection properties for Nothing.
    ''' </summary>
    Private Sub Chiudi()
        If GridEX.Row <> -1 Then
            ' Silencing and stopping the timer before closing keeps a pending 250 ms tick from
            ' beeping after the dialog is gone.
            mSuona = False
            Timer1.Enabled = False
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            If frmMsgBox.MostraMessaggio("Nessuna selezione effettuata." & vbCrLf & "Chiudere la finestra?",
                                         frmMsgBox.tipoFinestra.SiNo,
                                         frmMsgBox.defaultposition.No, Nothing, Nothing) = True Then
                mSuona = False
                Timer1.Enabled = False
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses Abort rather than Cancel, so callers testing for Cancel will not see this outcome.
    ''' </summary>
    Private Sub Annulla()
        mSuona = False
        Timer1.Enabled = False
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the return search for the current row's article and shop. Any result other than OK
    ''' with a non-null Articolo closes this dialog with Abort as well.
    ''' </summary>
    Private Sub MostraResi()
        mCercaResi = True
        ' Convert.ToString turns a missing or DBNull value into an empty string instead of
        ' throwing.
        Dim frm As New frmResoSC(Convert.ToString(GridEX.GetValue("Articolo")), mNegozio, False)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            If Not (frm.Articolo Is Nothing) Then
                mSuona = False
                Timer1.Enabled = False
                mArticoloReso = frm.Articolo
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                mSuona = False
                Timer1.Enabled = False
                Me.DialogResult = Windows.Forms.DialogResult.Abort
                Me.Close()
            End If
        Else
            mSuona = False
            Timer1.Enabled = False
            Me.DialogResult = Windows.Forms.DialogResult.Abort
            Me.Close()
        End If

    End Sub

    Private Sub SelectDialog_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter and Escape go through the same paths as the OK and Cancel buttons; F8 does nothing
        ' unless returns are enabled.
        Select Case e.KeyCode
            Case Keys.Escape
                'Uscita
                Call Annulla()
            Case Keys.Enter
                Call Chiudi()
            Case Keys.F8 'Resi
                If mMostraResi Then Call MostraResi()
        End Select
    End Sub

    ''' <summary>
    ''' GridEX.Select gives the grid keyboard focus first, so typing and arrows go to it at once.
    ''' </summary>
    Private Sub SelectDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        GridEX.Select()

        If mMostraPiuDiUnaRiga Then
            ' With one row, that row becomes the selection and Chiudi closes with OK; with none,
            ' GERow stays Nothing and Chiudi asks whether to close.
            If GridEX.GetDataRows.Length <= 1 Then
                If GridEX.GetDataRows.Length = 1 Then
                    GERow = GridEX.GetRow(0)
                Else
                    GERow = Nothing
                End If
                Call Chiudi()
            End If
        Else
            ' In this mode only an empty result closes the dialog by itself.
            If GridEX.GetDataRows.Length <= 0 Then
                If GridEX.GetDataRows.Length = 1 Then
                    GERow = GridEX.GetRow(0)
                Else
                    GERow = Nothing
                End If
                Call Chiudi()
            End If
        End If

        ' A failed owner assignment is ignored so the dialog can still open.
        Try
            Me.Owner = frmDorvoRio
        Catch ex As Exception
        End Try
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

        ' The filter row re-filters on each value change and matches anywhere in the text, except
        ' for columns given their own comparison in SelectGrid.
        GridEX.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        GridEX.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        GridEX.DefaultFilterRowComparison = Janus.Windows.GridEX.FilterConditionOperator.Contains
        GridEX.DynamicFiltering = True
        GridEX.CellSelectionMode = Janus.Windows.GridEX.CellSelectionMode.SingleCell
        GridEX.ColumnAutoResize = True
        GridEX.ColumnAutoSizeMode = Janus.Windows.GridEX.ColumnAutoSizeMode.None

        btnResi.Visible = mMostraResi
        btnCreaNuovoArticolo.Visible = mPermettiNuovo
        ' The 250 ms timer delays the beep until the form is on screen; Timer1_Tick plays it once.
        If mSuona Then
            Timer1.Interval = 250
            Timer1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Closes with OK directly, without Chiudi's no-selection prompt, because a double-clicked row
    ''' already exists.
    ''' </summary>
    Private Sub GridEX_RowDoubleClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowActionEventArgs) Handles GridEX.RowDoubleClick
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub GridEX_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX.SelectionChanged
        ' GERow is updated before the image work so the properties follow the current row even
        ' when loading the image fails.
        GERow = GridEX.GetRow

        Try
            Dim imgWH As Size

            Dim fileNameFigurino As String = System.IO.Path.Combine(Manager.CFGManager.PathFileFigurini, CStr(GridEX.GetValue("Articolo")) & Manager.CFGManager.EstensioneFileFigurini)
            ' The watermark is half the shorter side of the form; an 800 x 600 form gives a 300 x
            ' 300 image.
            If Me.Width > Me.Height Then
                imgWH = New Size(CInt(Me.Height / 2), CInt(Me.Height / 2))
            Else
                imgWH = New Size(CInt(Me.Width / 2), CInt(Me.Width / 2))
            End If
            GridEX.WatermarkImage.Alpha = 130
            Try
                ' The image file is the article code plus the configured extension, under the
                ' configured path; a load failure is logged and the watermark cleared.
                GridEX.WatermarkImage.Image = Functions.getImageFromServer(fileNameFigurino)
                GridEX.WatermarkImage.ImageAlign = ContentAlignment.BottomRight
                GridEX.WatermarkImage.Size = imgWH
            Catch ex As Exception
                fendalia.common.MyLog.SystemInfo("SelectArticolo", "Errore nel recupero dell'immagine dell'articolo", ex)
                GridEX.WatermarkImage.Image = Nothing
            End Try
        Catch ex As Exception
        End Try

    End Sub

    Private Sub btnResi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResi.Click
        Call MostraResi()
    End Sub

    ''' <summary>
    ''' Runs the stored similar-id SQL as a scalar on its own open connection; any failure is raised
    ''' again as a new exception with the original as inner exception.
    ''' </summary>
    Private Function OttieniIdArticoloSimile() As String
        Try
            Dim CmdString As Data.Common.DbCommand = MyCastDB.NuovoCommand(mStrSqlRicercaIDArticoloSimile)
            Using mConn As Data.Common.DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection
                CmdString.Connection = mConn
                ' CStr turns a Nothing scalar into Nothing, but a DBNull result fails the
                ' conversion and goes to the Catch.
                Return CStr(CmdString.ExecuteScalar())
            End Using
        Catch ex As Exception
            Throw New Exception("Errore nell'ottenere un id articolo simile", ex)
        End Try
    End Function

    ''' <summary>
    ''' One-shot: the timer turns itself off after the first tick, so at most one sound plays per
    ''' Load.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If mSuona Then
            ' The loud option plays the Asterisk sound and the normal one plays Exclamation.
            If mSuonoForte Then
                My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Asterisk)
            Else
                My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Exclamation)
            End If
        End If
        Timer1.Enabled = False
    End Sub

    Private Sub GridEX_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles GridEX.FormattingRow

    End Sub

End Class
