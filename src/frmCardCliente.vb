' A dialog for picking a customer by card code or by company name, with the choice exposed through
' read-only properties after it closes. The constructor stores an optional starting code and fills
' the grid with a code search before the form is shown; Shown then puts that code in the code box.
' Typing in either box reruns a LIKE query and rebinds the grid, and clicking a record row copies
' its code and name into the boxes and remembers the row. OK accepts the clicked row, or the only
' row when the grid holds exactly one; Annulla clears the results and returns Abort.
Imports Janus.Windows.UI

Public Class frmCardCliente

#Region "Variabili"
    ''' <summary>
    ''' Set only by grdClienti_Click; while Nothing, OK falls back to the single-row rule.
    ''' </summary>
    Private rowSel As Janus.Windows.GridEX.GridEXRow = Nothing
    ''' <summary>
    ''' Carries the starting code from the constructor to Shown, then holds the chosen code for the
    ''' CodiceCarta property.
    ''' </summary>
    Private mCodiceCarta As String = ""
    Private mIDCliente As Integer
    Private mCliente As String = ""
#End Region

#Region "Proprietà"
    Public ReadOnly Property CodiceCarta() As String
        Get
            Return mCodiceCarta
        End Get
    End Property

    Public ReadOnly Property IDCliente() As Integer
        Get
            Return mIDCliente
        End Get
    End Property

    Public ReadOnly Property Cliente() As String
        Get
            Return mCliente
        End Get
    End Property
#End Region

#Region "Bottoni: OK, CANCEL"
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' A clicked row takes precedence over whatever the grid currently contains.
        If Not rowSel Is Nothing Then
            mCliente = rowSel.Cells("RagioneSociale").Value
            mIDCliente = rowSel.Cells("IDCliente").Value
            mCodiceCarta = rowSel.Cells("Codice").Value
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            ' For example, typing a complete code that matches one customer lets OK succeed
            ' without a click.
            If grdClienti.GetRows().Count = 1 Then
                mCliente = grdClienti.GetRows()(0).Cells("RagioneSociale").Value
                mIDCliente = grdClienti.GetRows()(0).Cells("IDCliente").Value
                mCodiceCarta = grdClienti.GetRows()(0).Cells("Codice").Value
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                ' With zero or several rows the dialog stays open; ID and code are reset so a read
                ' now finds no selection.
                frmMsgBox.MostraMessaggio("Nessun cliente identificato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                mIDCliente = 0
                mCodiceCarta = ""
            End If
        End If
    End Sub
#End Region

#Region "Costruttore, Load e Shown"

    Private Sub frmCodiceCard_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Setting Text fires edCodiceCarta_TextChanged, which reloads the grid with the trimmed
        ' code.
        edCodiceCarta.Text = mCodiceCarta
        edCodiceCarta.SelectionStart = edCodiceCarta.TextLength
        edCodiceCarta.Focus()
    End Sub

    Public Sub New(Optional ByVal CodiceCard As String = "")
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        mCodiceCarta = CodiceCard
        ' The grid is filled here, before Load and Shown run.
        CaricaClientiConCodice(mCodiceCarta)
    End Sub

    Private Sub frmCodiceCard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Registers this form with the VisualStyleManager1 held by frmDorvoRio.
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        mCliente = ""
        mIDCliente = 0
        mCodiceCarta = ""
        ' Callers must test for OK, because cancelling returns Abort rather than Cancel.
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub
#End Region

#Region "TextBox Codice"
    Private Sub edCodiceCarta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles edCodiceCarta.GotFocus
        ' Selecting all lets the next keystroke replace the whole code.
        edCodiceCarta.SelectAll()
    End Sub

    Private Sub edCodiceCarta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles edCodiceCarta.KeyPress
        ' KeyPress fires before the new character reaches Text, so this search uses the text as it
        ' was before the key; TextChanged then searches again with the updated text.
        CaricaClientiConCodice(edCodiceCarta.Text)
        edNomeCliente.Text = ""
        If grdClienti.GetRows().Count = 1 Then
            ' The name appears only on an exact match, e.g. typed "12" whose prefix search returns
            ' only "123" leaves the name empty.
            If edCodiceCarta.Text = CStr(grdClienti.GetRows()(0).Cells("Codice").Value) Then
                edNomeCliente.Text = grdClienti.GetRows()(0).Cells("RagioneSociale").Value.ToString
            End If
        End If
    End Sub

    Private Sub CaricaClientiConCodice(ByVal CodiceCard As String)
        Try
            Dim myCommand As System.Data.Common.DbCommand
            ' Unlike the name search, only customers with Tipo 'C' are returned.
            myCommand = MyCastDB.NuovoCommand("SELECT [IDCliente],[RagioneSociale],[Indirizzo],[Citta],[Provincia],[Codice] FROM [Cliente] WHERE ([Codice] LIKE @CodiceCard) AND [Codice]<>'' AND [Tipo]='C'", fendalia.common.SQLDatabase.getDefaultOpenConnection)
            myCommand.Parameters.Add(MyCastDB.NuovoParametro("@CodiceCard", MyCastDB.tipiDati.Testo, 50))
            ' Prefix match on the trimmed code, e.g. " 123 " becomes "123%". An empty code lists
            ' every type C customer with a nonempty code. Any error empties the grid.
            myCommand.Parameters("@CodiceCard").Value = CodiceCard.Trim + "%"
            Dim myAdapter As System.Data.Common.DbDataAdapter
            myAdapter = MyCastDB.NuovoDataAdapter(myCommand)
            Dim myD As New DataTable
            myAdapter.Fill(myD)
            grdClienti.DataSource = myD
        Catch ex As Exception
            grdClienti.DataSource = Nothing
            frmMsgBox.MostraMessaggio("Errore nella ricerca dei clienti.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Try
    End Sub

    Private Sub CaricaClientiConNome(ByVal RagioneSociale As String)
        Try
            Dim myCommand As System.Data.Common.DbCommand
            ' No Tipo filter here, so a name search can list customers the code search never
            ' shows.
            myCommand = MyCastDB.NuovoCommand("SELECT [IDCliente],[RagioneSociale],[Indirizzo],[Citta],[Provincia],[Codice] FROM [Cliente] WHERE ([RagioneSociale] LIKE @RagioneSociale) AND [Codice]<>''", fendalia.common.SQLDatabase.getDefaultOpenConnection)
            myCommand.Parameters.Add(MyCastDB.NuovoParametro("@RagioneSociale", MyCastDB.tipiDati.Testo, 150))
            ' Only leading spaces are dropped, e.g. "Rossi " becomes "Rossi %"; the TextChanged
            ' caller has already trimmed both ends.
            myCommand.Parameters("@RagioneSociale").Value = RagioneSociale.TrimStart + "%"
            Dim myAdapter As System.Data.Common.DbDataAdapter
            myAdapter = MyCastDB.NuovoDataAdapter(myCommand)
            Dim myD As New DataTable
            myAdapter.Fill(myD)
            grdClienti.DataSource = myD
        Catch ex As Exception
            grdClienti.DataSource = Nothing
            frmMsgBox.MostraMessaggio("Errore nella ricerca dei clienti.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Try
    End Sub

    Private Sub grdClienti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdClienti.Click
        If Not grdClienti.GetRow Is Nothing Then
            ' Group and header rows are ignored; only data records can be selected.
            If grdClienti.GetRow.RowType = Janus.Windows.GridEX.RowType.Record Then
                rowSel = grdClienti.GetRow
                Dim mCodiceCard As String = CStr(rowSel.Cells("Codice").Value).Trim
                Dim mRagioneSociale As String = CStr(rowSel.Cells("RagioneSociale").Value).Trim

                ' Assigning only on a difference avoids firing TextChanged and re-querying when
                ' the text already matches.
                If mCodiceCard <> edCodiceCarta.Text Then
                    edCodiceCarta.Text = mCodiceCard
                End If

                If mRagioneSociale <> edNomeCliente.Text Then
                    ' This assignment fires edNomeCliente_TextChanged, which replaces the grid
                    ' with a name search.
                    edNomeCliente.Text = mRagioneSociale
                End If
            End If
        End If
    End Sub

    Private Sub edNomeCliente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles edNomeCliente.KeyPress
        ' Runs before the key is applied, so it searches the previous name text.
        CaricaClientiConNome(edNomeCliente.Text)
    End Sub

    Private Sub edCodiceCarta_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edCodiceCarta.TextChanged
        CaricaClientiConCodice(edCodiceCarta.Text.Trim)
        Dim mNome As String = ""
        If grdClienti.GetRows().Count = 1 AndAlso edCodiceCarta.Text = CStr(grdClienti.GetRows()(0).Cells("Codice").Value) Then
            mNome = grdClienti.GetRows()(0).Cells("RagioneSociale").Value.ToString
        End If
        If mNome <> edNomeCliente.Text Then
            ' Setting the name fires a name search that rebinds the grid, so the code search is
            ' repeated afterwards to restore code results.
            edNomeCliente.Text = mNome
            CaricaClientiConCodice(edCodiceCarta.Text.Trim)
        End If
    End Sub

    Private Sub edNomeCliente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edNomeCliente.TextChanged
        ' Searches by name on every edit, trimmed at both ends.
        CaricaClientiConNome(edNomeCliente.Text.Trim)
    End Sub

#End Region

End Class
