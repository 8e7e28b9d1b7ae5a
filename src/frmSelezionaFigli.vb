''' <summary>
''' Picks the pieces (spezzati) of an article to sell on their own. ListaSelezionati holds the
''' checked pieces after OK; the caller takes all of them as the whole article.
''' </summary>
Public Class frmSelezionaFigli

    Private mFigli As List(Of Manager.ArticoliManager.Spezzato)
    Private mSelezionati As New List(Of Manager.ArticoliManager.Spezzato)

    Public ReadOnly Property ListaSelezionati() As List(Of Manager.ArticoliManager.Spezzato)
        Get
            Return mSelezionati
        End Get
    End Property

    ''' <param name="TuttiSelezionati">every piece starts checked</param>
    ''' <param name="MostraCosto">each piece shows its cost beside its price</param>
    Public Sub New(ByVal Figli As List(Of Manager.ArticoliManager.Spezzato), ByVal TuttiSelezionati As Boolean, ByVal MostraCosto As Boolean)

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        mFigli = Figli
        For Each sp As Manager.ArticoliManager.Spezzato In mFigli
            lstFigli.Items.Add(sp.Descrizione & "  € " & sp.Prezzo.ToString("#0.00") & If(MostraCosto, "  (costo € " & sp.Costo.ToString("#0.00") & ")", ""), TuttiSelezionati)
        Next
    End Sub

    Private Sub frmSelezionaFigli_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' No piece checked would read as the whole article, so at least one is asked for.
        If lstFigli.CheckedIndices.Count = 0 Then
            frmMsgBox.MostraMessaggio("Selezionare almeno un pezzo.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Exit Sub
        End If
        mSelezionati = New List(Of Manager.ArticoliManager.Spezzato)
        For Each i As Integer In lstFigli.CheckedIndices
            mSelezionati.Add(mFigli(i))
        Next
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
