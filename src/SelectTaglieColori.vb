Imports System.Data.Common
Imports DorvoRio.fendalia.common

''' <summary>
''' Quantities by size and colour for the variants of one article code: one row per colour, and for
''' each size the stock ("Disp", of the store, of all stores when none is given) beside the
''' quantity to pick. Sizes and colours follow the sequence of their tables.
''' </summary>
Public Class SelectTaglieColori
    ''' <summary>
    ''' Replaced as a whole by Chiudi or Annulla, never edited in place; it starts empty, so reading
    ''' it before the dialog closes gives an empty list.
    ''' </summary>
    Private lstArticolo As New List(Of ArticoloSelezionato)
    ''' <summary>
    ''' Read only by Chiudi; the running total in CellValueChanged counts negative values whatever
    ''' this flag says.
    ''' </summary>
    Private mQuantitaNegative As Boolean
    ''' <summary>
    ''' IdArticolo of each editable quantity cell, by row and column.
    ''' </summary>
    Private mVarianti As New Dictionary(Of DataGridViewCell, String)

    ''' <summary>
    ''' Empty after Annulla or when nothing was chosen.
    ''' </summary>
    Public ReadOnly Property ArticoliSelezionati() As List(Of ArticoloSelezionato)
        Get
            Return lstArticolo
        End Get
    End Property

    ''' <param name="UsaStagioneArticolo">only the variants of the given year and season</param>
    ''' <param name="QuantitaNegative">negative quantities (returns) are accepted</param>
    ''' <param name="PermettiNuovo">also variants without stock in the store can be picked</param>
    Public Sub New(ByVal strArticolo As String, ByVal IdNegozio As String, ByVal Anno As String, ByVal Stagione As String, ByVal UsaStagioneArticolo As Boolean, ByVal QuantitaNegative As Boolean, ByVal PermettiNuovo As Boolean)
        InitializeComponent()
        mQuantitaNegative = QuantitaNegative
        ' The grid is built in the constructor; a loading error is caught inside CaricaGriglia, so
        ' construction still succeeds and the dialog opens with whatever grid was built.
        CaricaGriglia(strArticolo, IdNegozio, Anno, Stagione, UsaStagioneArticolo, PermettiNuovo)
    End Sub

    Private Sub CaricaGriglia(ByVal strArticolo As String, ByVal IdNegozio As String, ByVal Anno As String, ByVal Stagione As String, ByVal UsaStagioneArticolo As Boolean, ByVal PermettiNuovo As Boolean)
        Try
            Dim strSql As String = "SELECT Articolo.IDArticolo, Articolo.Taglia, Articolo.Colore, Articolo.Descrizione, tblTaglia.Sequenza AS SeqTaglia, tblColore.Sequenza AS SeqColore, G.Qta " &
                "FROM Articolo LEFT OUTER JOIN tblTaglia ON Articolo.Taglia = tblTaglia.Codice LEFT OUTER JOIN tblColore ON Articolo.Colore = tblColore.Codice " &
                "LEFT OUTER JOIN (SELECT IDArticolo, SUM(GiacenzaTotale) AS Qta FROM Giacenza" & If(IdNegozio Is Nothing, "", " WHERE IDNegozio = @IDNegozio") & " GROUP BY IDArticolo) AS G ON Articolo.IDArticolo = G.IDArticolo " &
                "WHERE Articolo.Articolo = @Articolo" & If(UsaStagioneArticolo, " AND Articolo.Anno = @Anno AND REPLACE(REPLACE(Articolo.Stagione,'I','A'),'E','P') = @Stagione", "")
            ' Rows are copied out before the connection closes; their columns are taken by
            ' position (0 IDArticolo, 1 Taglia, 2 Colore, 3 Descrizione, 4 SeqTaglia, 5 SeqColore,
            ' 6 Qta), so the indexes below depend on this SELECT order.
            Dim righe As New List(Of Object())
            Using cnn As DbConnection = SQLDatabase.getNewOpenConnection
                Dim cmd As DbCommand = MyCastDB.NuovoCommand(strSql, cnn)
                If IdNegozio IsNot Nothing Then
                    cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
                    cmd.Parameters("@IDNegozio").Value = IdNegozio
                End If
                cmd.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", MyCastDB.tipiDati.Testo, 50))
                cmd.Parameters("@Articolo").Value = strArticolo
                If UsaStagioneArticolo Then
                    cmd.Parameters.Add(MyCastDB.NuovoParametro("@Anno", MyCastDB.tipiDati.Testo, 5))
                    cmd.Parameters.Add(MyCastDB.NuovoParametro("@Stagione", MyCastDB.tipiDati.Testo, 5))
                    ' As frmCodiceArticolo: the year's last two digits, the season's first letter.
                    cmd.Parameters("@Anno").Value = Strings.Right(Anno, 2)
                    cmd.Parameters("@Stagione").Value = Strings.Left(Stagione, 1)
                End If
                Using dr As DbDataReader = cmd.ExecuteReader
                    While dr.Read
                        Dim valori(dr.FieldCount - 1) As Object
                        dr.GetValues(valori)
                        righe.Add(valori)
                    End While
                End Using
            End Using

            txtArticolo.Text = strArticolo
            ' With no rows there are no columns, no grid rows and no entries in mVarianti, so OK
            ' then closes with an empty list; otherwise the first row's description stands for all
            ' variants.
            txtDescrizione.Text = If(righe.Count = 0, "NON TROVATO", righe(0)(3).ToString)
            ' Sizes and colours without a sequence come after the others, by code.
            Dim taglie As List(Of String) = (From r In righe Order By If(r(4) Is DBNull.Value, Integer.MaxValue, CInt(r(4))), r(1).ToString Select t = r(1).ToString).Distinct.ToList
            Dim colori As List(Of String) = (From r In righe Order By If(r(5) Is DBNull.Value, Integer.MaxValue, CInt(r(5))), r(2).ToString Select c = r(2).ToString).Distinct.ToList

            For Each taglia As String In taglie
                ' Each size gives two columns, named size plus Disp and size plus Sel; the loop
                ' over righe finds its cells by these names.
                grdTagliaColore.Columns.Add(taglia & "Disp", taglia & " Disp")
                grdTagliaColore.Columns(taglia & "Disp").ReadOnly = True
                grdTagliaColore.Columns.Add(taglia & "Sel", taglia & " Sel")
            Next
            For Each colore As String In colori
                Dim riga As DataGridViewRow = grdTagliaColore.Rows(grdTagliaColore.Rows.Add())
                riga.HeaderCell.Value = colore
                ' Every cell starts grey and read-only; only cells of an existing, selectable
                ' variant are opened below, so a size and colour with no article stays locked.
                For Each cella As DataGridViewCell In riga.Cells
                    cella.ReadOnly = True
                    cella.Style.BackColor = Color.LightGray
                Next
            Next
            For Each r As Object() In righe
                ' IndexOf gives the right row because rows were added in the order of colori.
                Dim riga As DataGridViewRow = grdTagliaColore.Rows(colori.IndexOf(r(2).ToString))
                Dim disp As DataGridViewCell = riga.Cells(r(1).ToString & "Disp")
                Dim sel As DataGridViewCell = riga.Cells(r(1).ToString & "Sel")
                ' A dash on orange means no stock row; a row with zero stock still shows 0 on
                ' green. CInt rounds a fractional stock to even, so 2.5 shows 2.
                disp.Value = If(r(6) Is DBNull.Value, "-", CInt(r(6)).ToString)
                disp.Style.BackColor = If(r(6) Is DBNull.Value, Color.Orange, Color.LightGreen)
                ' Without PermettiNuovo a variant with no stock row stays locked and out of
                ' mVarianti, so it can never be chosen; zero stock is not the same and remains
                ' selectable.
                If PermettiNuovo OrElse r(6) IsNot DBNull.Value Then
                    sel.Value = 0
                    sel.ReadOnly = False
                    sel.Style.BackColor = Color.White
                    ' Keys are the Sel cells; Chiudi and CellValueChanged read quantities only
                    ' through this map.
                    mVarianti(sel) = r(0).ToString
                End If
            Next
            grdTagliaColore.AutoResizeColumns()
        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore durante la creazione della griglia" & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            MyLog.SystemError("SelectTaglieColori", "Errore in CaricaGriglia", ex)
        End Try
    End Sub

    ''' <summary>
    ''' The chosen quantities; an empty or zero cell adds nothing. A wrong value is reported and
    ''' the dialog stays open.
    ''' </summary>
    Private Sub Chiudi()
        Dim scelti As New List(Of ArticoloSelezionato)
        For Each voce As KeyValuePair(Of DataGridViewCell, String) In mVarianti
            Dim valore As Object = voce.Key.Value
            If valore Is Nothing OrElse valore.ToString.Trim = "" Then Continue For
            ' IsNumeric runs first so CDec never meets text; -2 passes only with QuantitaNegative.
            ' On the first bad cell the method leaves before lstArticolo is set, so the earlier
            ' list stays and the dialog stays open.
            If Not IsNumeric(valore) OrElse (CDec(valore) < 0 AndAlso Not mQuantitaNegative) Then
                frmMsgBox.MostraMessaggio("Quantità non valida: " & valore.ToString, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                grdTagliaColore.CurrentCell = voce.Key
                Exit Sub
            End If
            If CDec(valore) <> 0 Then scelti.Add(New ArticoloSelezionato(voce.Value, CDec(valore)))
        Next
        ' Assigned only after every cell has passed, so the result never holds part of a rejected
        ' entry.
        lstArticolo = scelti
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancelling returns Abort and an empty list.
    ''' </summary>
    Private Sub Annulla()
        ' A new empty list, so nothing chosen before reaches the caller.
        lstArticolo = New List(Of ArticoloSelezionato)
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' EndEdit commits the cell still being edited; without it the last typed quantity would
        ' not yet be in Value when Chiudi reads it.
        grdTagliaColore.EndEdit()
        Chiudi()
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Annulla()
    End Sub

    Private Sub SelectTaglieColori_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape works as Annulla and F10 as OK, including the same EndEdit before Chiudi.
        Select Case e.KeyCode
            Case Keys.Escape
                Annulla()
            Case Keys.F10
                grdTagliaColore.EndEdit()
                Chiudi()
        End Select
    End Sub

    ''' <summary>
    ''' The total of the numeric quantities, "####" while one is not a number.
    ''' </summary>
    Private Sub grdTagliaColore_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdTagliaColore.CellValueChanged
        ' The total is recomputed over all Sel cells on each change rather than adjusted by the
        ' changed cell, and it also runs while CaricaGriglia fills cells. Example: 2, -1 and an
        ' empty cell give 1.
        Dim somma As Decimal = 0
        For Each cella As DataGridViewCell In mVarianti.Keys
            If cella.Value Is Nothing OrElse cella.Value.ToString.Trim = "" Then Continue For
            If Not IsNumeric(cella.Value) Then
                txtTotale.Text = "####"
                Exit Sub
            End If
            somma += CDec(cella.Value)
        Next
        txtTotale.Text = somma.ToString
    End Sub

    ''' <summary>
    ''' A variant with the quantity chosen for it, and the price when one is given (Nothing
    ''' otherwise).
    ''' </summary>
    Public Class ArticoloSelezionato
        ''' <summary>
        ''' Dialog results use only the first constructor, so their Prezzo, Articolo, Taglia and
        ''' Colore are Nothing.
        ''' </summary>
        Private mIdArticolo As String
        Private mQuantita As Decimal
        ''' <summary>
        ''' Nullable, so no price is told apart from a price of zero.
        ''' </summary>
        Private mPrezzo As Decimal?
        Private mArticolo, mTaglia, mColore As String

        Public Sub New(ByVal strIdArticolo As String, ByVal Quantita As Decimal)
            mIdArticolo = strIdArticolo
            mQuantita = Quantita
        End Sub

        Public Sub New(ByVal strIdArticolo As String, ByVal Quantita As Decimal, ByVal Prezzo As Decimal)
            ' Chaining to the first constructor sets IdArticolo and Quantita in one place.
            Me.New(strIdArticolo, Quantita)
            mPrezzo = Prezzo
        End Sub

        ''' <summary>
        ''' No constructor sets both a price and the article, size and colour: this one leaves
        ''' Prezzo Nothing.
        ''' </summary>
        Public Sub New(ByVal strIdArticolo As String, ByVal Quantita As Decimal, ByVal Articolo As String, ByVal Taglia As String, ByVal Colore As String)
            Me.New(strIdArticolo, Quantita)
            mArticolo = Articolo
            mTaglia = Taglia
            mColore = Colore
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

        Public ReadOnly Property Prezzo() As Decimal?
            Get
                Return mPrezzo
            End Get
        End Property

        Public ReadOnly Property Articolo() As String
            Get
                Return mArticolo
            End Get
        End Property

        Public ReadOnly Property Taglia() As String
            Get
                Return mTaglia
            End Get
        End Property

        Public ReadOnly Property Colore() As String
            Get
                Return mColore
            End Get
        End Property
    End Class
End Class
