''' <summary>
''' A dialog that shows shops in a grid, lets the user check one or more of them, and returns the
''' codes of the checked rows through IDNegozio. The constructor stores a preselected code, an
''' optional preloaded list and a single-choice flag. Load then fills the grid and checks the
''' matching row. In single-choice mode, the selection and check-state handlers clear the other
''' checks, so at most one row stays checked. OK collects the codes and closes with OK; cancel
''' closes with Abort, and Enter and Escape call the same handlers.
''' </summary>
Public Class frmSceltaNegozio

#Region " Variabili private "

    ''' <summary>
    ''' Lista comprensiva dei codici estesi dei negozi selezionati. Corrisponde alla proprietà pubblica IDNegozio.
    ''' </summary>
    Private mIDNegozi As List(Of String) = Nothing

    ''' <summary>
    ''' Variabile contenente il parametro inserito in fase di inizializzazione
    ''' </summary>
    Private mIDNegozio As String = Nothing

    ''' <summary>
    ''' Lista di negozi già caricata da passare alla griglia
    ''' </summary>
    Private mNegozi As List(Of Manager.NegoziManager.Negozio) = Nothing

    ''' <summary>
    ''' True turns on single-choice mode, in which checking or selecting a row unchecks every other
    ''' row.
    ''' </summary>
    Private mSceltaUnica As Boolean


#End Region

#Region " Proprietà pubbliche "

    ''' <summary>
    ''' Lista dei codici estesi dei negozi selezionati.
    ''' </summary>
    Public ReadOnly Property IDNegozio() As List(Of String)
        Get
            ' Stays Nothing unless OK has been pressed.
            Return mIDNegozi
        End Get
    End Property

#End Region

#Region " Methods "

    ''' <summary>
    ''' Carica la lista dei negozi
    ''' </summary>
    Private Sub CaricaNegozi(Optional ByVal IDNegozio As String = Nothing, Optional ByVal negozi As List(Of Manager.NegoziManager.Negozio) = Nothing)

        Dim mng As New Manager.NegoziManager()
        Dim lista As List(Of Manager.NegoziManager.Negozio)

        ' An empty list is treated like no list, so the grid is then filled from the manager.
        If negozi IsNot Nothing AndAlso negozi.Count > 0 Then
            lista = negozi
        Else
            lista = mng.ListaNegozi(False, False)
        End If

        grdNegozi.DataSource = lista

        lista = Nothing
        mng = Nothing

        ' Only the first row whose "Negozio" cell equals the code is checked and made current; a
        ' code with no match leaves every row unchecked.
        If IDNegozio IsNot Nothing Then

            Dim rows As Janus.Windows.GridEX.GridEXRow() = grdNegozi.GetDataRows

            For i As Integer = 0 To rows.Length - 1
                Dim row As Janus.Windows.GridEX.GridEXRow = rows(i)
                If IDNegozio = CType(row.Cells("Negozio").Value, String) Then
                    row.CheckState = Janus.Windows.GridEX.RowCheckState.Checked
                    grdNegozi.Row = row.Position
                    grdNegozi.Focus()
                    Exit For
                End If
            Next

        End If

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' A fresh list is built on each OK, so an OK with no checked rows yields an empty list
        ' rather than Nothing.
        mIDNegozi = New List(Of String)
        For Each item As Janus.Windows.GridEX.GridEXRow In grdNegozi.GetCheckedRows
            mIDNegozi.Add(item.Cells(1).Value.ToString)
        Next

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub NuovoSC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            ' Enter acts as the OK button and Escape as the cancel button.
            Case Keys.Enter : btnOK_Click(Me, New System.EventArgs)
            Case Keys.Escape : btnAnnulla_Click(Me, New System.EventArgs)
        End Select

    End Sub

    ''' <summary>
    ''' Imposta come attiva la riga della tabella dei negozi corrispondente al negozio specificato dal parametro IDNegozio
    ''' </summary>
    Public Sub settaCurrentRow(ByVal IDNegozio As String)

        ' Unlike CaricaNegozi, this scans GetRows, matches on cell index 1 and only moves the
        ' current row, leaving check marks unchanged.
        Dim rows As Janus.Windows.GridEX.GridEXRow() = grdNegozi.GetRows
        For i As Integer = 0 To rows.Length - 1
            Dim row As Janus.Windows.GridEX.GridEXRow = rows(i)
            If row.Cells(1).Value.ToString = IDNegozio Then
                grdNegozi.Row = row.Position
                ' Lets the grid process pending messages for the row change before the method
                ' returns.
                Application.DoEvents()
                Exit For
            End If
        Next

    End Sub

#End Region

#Region " Eventi della maschera "

#Region " Caricamento "

    Private Sub frmSceltaNegozio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Owner = My.Forms.frmDorvoRio

        My.Forms.frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

        ' Uses the values stored by the constructor, so its arguments decide both the grid content
        ' and the preselected row.
        CaricaNegozi(mIDNegozio, mNegozi)

    End Sub

#End Region

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        ' Closing here returns Abort rather than Cancel.
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub

#End Region

    Sub New(Optional ByVal IDNegozio As String = Nothing, Optional ByVal negozi As List(Of Manager.NegoziManager.Negozio) = Nothing, Optional ByVal sceltaUnica As Boolean = True)
        InitializeComponent()

        mIDNegozio = IDNegozio
        ' For example, "server" or "Server" becomes Nothing, so no row is preselected.
        If mIDNegozio IsNot Nothing AndAlso mIDNegozio.ToUpper = "SERVER" Then mIDNegozio = Nothing

        mNegozi = negozi

        mSceltaUnica = sceltaUnica

    End Sub

    Private Sub grdNegozi_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdNegozi.SelectionChanged

        ' Acts only while the grid has focus, so selection changes made while it is unfocused
        ' leave the check marks alone.
        If grdNegozi.Focused AndAlso mSceltaUnica Then
            For Each row As Janus.Windows.GridEX.GridEXRow In grdNegozi.GetCheckedRows
                row.CheckState = Janus.Windows.GridEX.RowCheckState.Unchecked
            Next
            grdNegozi.GetRow.CheckState = Janus.Windows.GridEX.RowCheckState.Checked
        End If

    End Sub

    Private Sub grdNegozi_RowCheckStateChanged(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowCheckStateChangeEventArgs) Handles grdNegozi.RowCheckStateChanged

        ' Every checked row is cleared first, so in single-choice mode only the row from the event
        ' can remain checked.
        If mSceltaUnica Then

            For Each row As Janus.Windows.GridEX.GridEXRow In grdNegozi.GetCheckedRows
                row.CheckState = Janus.Windows.GridEX.RowCheckState.Unchecked
            Next

        End If


        ' Reapplies the requested state, because the loop above may have just unchecked this same
        ' row.
        e.Row.CheckState = e.CheckState

    End Sub

End Class
