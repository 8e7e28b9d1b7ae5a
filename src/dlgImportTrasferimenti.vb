Public Class dlgImportTrasferimenti

    Private Sub btnAggiornaGriglia_Click(sender As System.Object, e As System.EventArgs) Handles btnAggiornaGriglia.Click
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Runs from New, after InitializeComponent has built the grid, and on every button click.
    ''' </summary>
    Private Sub AggiornaGriglia()

    End Sub

    ''' <summary>
    ''' Creazione della form
    ''' </summary>
    Sub New()

        ' Questa chiamata è richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere il codice di inizializzazione dopo la chiamata InitializeComponent().
        AggiornaGriglia()

    End Sub
End Class
