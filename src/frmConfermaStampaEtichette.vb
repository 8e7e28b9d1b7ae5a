' Confirmation dialog that shows label items in a grid, all ticked on load, and exposes through
' EtichetteSelezionate the ticked items after confirm or an empty list after cancel.
Imports DorvoRio.Manager.ArticoliManager


Public Class frmConfermaStampaEtichette

    Public ReadOnly Property EtichetteSelezionate() As List(Of EtichettaArticolo)
        Get
            Return lstReturn
        End Get
    End Property

    Dim lstReturn As List(Of EtichettaArticolo)

    Public Sub New(ByVal Titolo As String, ByRef elenco As List(Of EtichettaArticolo))
        InitializeComponent()

        grdEtichette.DataSource = elenco
        grdEtichette.Refresh()
        Me.Text = Titolo
        ' Until a button is pressed the property returns the whole input list, so check
        ' DialogResult first.
        lstReturn = elenco
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub cmdConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConferma.Click
        Dim lstEtichetteSelezionate As New List(Of EtichettaArticolo)

        For nRow As Integer = 0 To grdEtichette.RowCount - 1
            ' Moving the current row makes GetValue and GetRow read this row.
            grdEtichette.Row = nRow
            If CBool(grdEtichette.GetValue("Sel")) Then
                lstEtichetteSelezionate.Add(CType(grdEtichette.GetRow().DataRow, EtichettaArticolo))
            End If
        Next

        ' Only ticked rows are kept, in grid order.
        lstReturn = lstEtichetteSelezionate
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        lstReturn = New List(Of EtichettaArticolo)
        Me.Close()
    End Sub

    Private Sub frmConfermaStampaEtichette_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With every row ticked, confirming unchanged returns all items.
        grdEtichette.CheckAllRecords()
    End Sub
End Class
