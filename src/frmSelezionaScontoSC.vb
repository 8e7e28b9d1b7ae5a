''' <summary>
''' A modal dialog where the user picks one of two preset percentages, a typed third value or zero,
''' by button or function key. The choice is returned through Sconto with DialogResult OK. Escape or
''' btnAnnulla closes with Cancel and leaves Sconto at zero. The constructor receives the three
''' values, which set the button captions and the editor's first text. Every choice goes through
''' ApplicaSconto, so the value is stored and the form closed together.
''' </summary>
Public Class frmSelezionaScontoSC

    Private mSconto As Decimal
    Public ReadOnly Property Sconto As Decimal
        Get
            Return mSconto
        End Get
    End Property

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Esci()
    End Sub

    ''' <summary>
    ''' Presets for F1 and F2. Sconto3 only seeds edSconto3, because the third choice reads
    ''' edSconto3.Value when chosen, so the user's edits win.
    ''' </summary>
    Private Sconto1, Sconto2, Sconto3 As Decimal

    Public Sub New(ByVal Sconto1 As Decimal, ByVal Sconto2 As Decimal, _
                   ByVal Sconto3 As Decimal)

        ' Chiamata richiesta dalla struttura di Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere il codice inizializzazione dopo la chiamata a InizializeComponent
        Me.Sconto1 = Sconto1
        Me.Sconto2 = Sconto2
        Me.Sconto3 = Sconto3

        ' "#0" affects only the caption: 12.4 shows as "12% F1" while Sconto1 keeps 12.4.
        btnSconto1.Text = Format(Me.Sconto1, "#0") & "% F1"
        btnSconto2.Text = Format(Me.Sconto2, "#0") & "% F2"
        edSconto3.Text = Format(Me.Sconto3, "#0")

    End Sub

    Private Sub btnSconto1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSconto1.Click
        ApplicaSconto(Sconto1)
    End Sub

    Private Sub btnSconto2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSconto2.Click
        ApplicaSconto(Sconto2)
    End Sub

    Private Sub btnSconto3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSconto3.Click
        ApplicaSconto(edSconto3.Value)
    End Sub

    Private Sub btnNoSconto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoSconto.Click
        ApplicaSconto(0)
    End Sub

    Private Sub ScontoSC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Esci()
            Case Keys.F1
                ApplicaSconto(Sconto1)
            Case Keys.F2
                ApplicaSconto(Sconto2)
            Case Keys.F3
                ApplicaSconto(edSconto3.Value)
            Case Keys.F5
                ApplicaSconto(0)
        End Select
    End Sub

    Private Sub ScontoSC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
    End Sub

    ''' <summary>
    ''' The value is stored before Close, so a caller reading Sconto after ShowDialog sees the
    ''' choice.
    ''' </summary>
    Private Sub ApplicaSconto(ByVal ScontoDaApplicare As Decimal)
        mSconto = ScontoDaApplicare
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clearing the editor rewrites "0". That raises TextChanged once more, which stops because the
    ''' text is no longer blank.
    ''' </summary>
    Private Sub edSconto3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edSconto3.TextChanged
        If edSconto3.Text.Trim = "" Then
            edSconto3.Text = "0"
        End If
    End Sub

    Private Sub Esci()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Selecting all lets the first keystroke replace the seeded value.
    ''' </summary>
    Private Sub ScontoSC_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        edSconto3.Focus()
        edSconto3.SelectAll()
    End Sub
End Class
