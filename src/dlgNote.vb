''' <summary>
''' Note dialog whose label text can be replaced when it is constructed; its two buttons report OK
''' or Cancel through DialogResult and then close it.
''' </summary>
Public Class dlgNote

    ''' <summary>
    ''' Costruttore espli
    ''' </summary>
    Public Sub New(Optional ByVal testoEtichetta As String = Nothing)

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Null, empty or whitespace-only text keeps the designer's label text, and any other text
        ' is shown untrimmed.
        If Not testoEtichetta Is Nothing AndAlso testoEtichetta.Trim <> "" Then
            Me.lblNota.Text = testoEtichetta
        End If

    End Sub

    Private Sub dlgNote_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Set before Close so that a ShowDialog caller reads OK.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
