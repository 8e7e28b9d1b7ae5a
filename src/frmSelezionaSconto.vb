''' <summary>
''' Picks the discount for the selected rows of a receipt or a transfer: two fixed percentages
''' (F1, F2), a typed one (F3) or none (F5). With "sconto composto" the chosen percentage is applied
''' on top of ScontoBase, the discount the row already has, which the caller sets row by row before
''' reading Sconto.
''' </summary>
Public Class frmSelezionaSconto

    Private Sconto1, Sconto2, Sconto3 As Decimal
    Private mScontoScelto As Decimal
    Private mScontoBase As Decimal

    ''' <summary>
    ''' The chosen percentage, or with ScontoComposto the total of ScontoBase and the chosen one:
    ''' base 10 and chosen 20 give 28 (100 - 90 * 80 / 100).
    ''' </summary>
    Public ReadOnly Property Sconto As Decimal
        Get
            If ScontoComposto Then
                Return Math.Round(100D - (100D - mScontoBase) * (100D - mScontoScelto) / 100D, 2)
            End If
            Return mScontoScelto
        End Get
    End Property

    Public Property ScontoBase As Decimal
        Get
            Return mScontoBase
        End Get
        Set(ByVal value As Decimal)
            mScontoBase = value
        End Set
    End Property

    Public ReadOnly Property ScontoComposto As Boolean
        Get
            Return chkScontoComposto.Checked
        End Get
    End Property

    ''' <param name="AlCosto">the discount goes on the cost, not on the price (shown in the title)</param>
    Public Sub New(ByVal Sconto1 As Decimal, ByVal Sconto2 As Decimal, ByVal Sconto3 As Decimal, _
                   Optional ByVal ScontoComposto As Boolean = False, Optional ByVal ScontoBase As Decimal = 0D, _
                   Optional ByVal AlCosto As Boolean = False)

        ' Chiamata richiesta dalla struttura di Progettazione Windows Form.
        InitializeComponent()

        Me.Sconto1 = Sconto1
        Me.Sconto2 = Sconto2
        Me.Sconto3 = Sconto3
        Me.mScontoBase = ScontoBase
        chkScontoComposto.Checked = ScontoComposto

        btnSconto1.Text = Format(Me.Sconto1, "#0") & "% F1"
        btnSconto2.Text = Format(Me.Sconto2, "#0") & "% F2"
        edSconto3.Text = Format(Me.Sconto3, "#0")
        gbSconto.Text = If(AlCosto, "Sconti applicabili al costo", "Sconti applicabili al prezzo")
    End Sub

    Private Sub btnSconto1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSconto1.Click
        ApplicaSconto(Sconto1)
    End Sub

    Private Sub btnSconto2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSconto2.Click
        ApplicaSconto(Sconto2)
    End Sub

    Private Sub btnSconto3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSconto3.Click
        ApplicaSconto(CDec(edSconto3.Value))
    End Sub

    Private Sub btnNoSconto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoSconto.Click
        ApplicaSconto(0)
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmSelezionaSconto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                ApplicaSconto(Sconto1)
            Case Keys.F2
                ApplicaSconto(Sconto2)
            Case Keys.F3
                ApplicaSconto(CDec(edSconto3.Value))
            Case Keys.F5
                ApplicaSconto(0)
        End Select
    End Sub

    Private Sub frmSelezionaSconto_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
    End Sub

    Private Sub frmSelezionaSconto_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        edSconto3.Focus()
        edSconto3.SelectAll()
    End Sub

    Private Sub ApplicaSconto(ByVal ScontoDaApplicare As Decimal)
        mScontoScelto = ScontoDaApplicare
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
