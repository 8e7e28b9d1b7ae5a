Public Class frmAccreditaPuntiPromo

    Private euroxpunto As Decimal = 0

    ''' <summary>
    ''' Never negative, since the box holds a UInt32. storna only changes the title, so the caller
    ''' decides whether the points are credited or taken back.
    ''' </summary>
    Public ReadOnly Property punti As Decimal
        Get
            Return edPunti.Value
        End Get
    End Property

    Public ReadOnly Property causale As String
        Get
            Return edNote.Text
        End Get
    End Property

#Region " Form Control Events "

    Private Sub btnAnnulla_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAnnulla.Click
        ' Reset so that punti and causale read 0 and empty after a cancel.
        edNote.Clear()
        edPunti.Value = 0
        edSconto.Value = 0
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Public Sub New(ByVal promo As Manager.PromozioniManager.PromoFidelity, Optional ByVal storna As Boolean = False)
        ' La chiamata è richiesta da Progettazione Windows Form.
        InitializeComponent()
        Dim title As String = ""

        If Not promo Is Nothing Then
            euroxpunto = promo.EuroPerPunto
            title = " per promozione " + promo.Descrizione
        End If

        If storna Then
            Me.Text = "STORNA PUNTI" + title
        Else
            Me.Text = "ACCREDITA PUNTI" + title
        End If

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

    End Sub

#End Region

    Private Sub frmDatiPromo_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
    End Sub

    Private Sub edPunti_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles edPunti.KeyPress
        Dim Tasto As Integer

        ' Controlla il tasto premuto
        Tasto = Asc(e.KeyChar)

        ' Verifica che il tasto premuto sia un numero da 0 a 9 oppure o "Backspace" o "Invio"
        If Tasto < 48 And Tasto <> 13 And Tasto <> 24 And Tasto <> 8 And e.KeyChar <> "." And e.KeyChar <> "," Then Tasto = 0 Else If Tasto > 57 Then Tasto = 0

        ' Se è stato premuto il punto come separatore decimale, lo sostituisce con la virgola
        If e.KeyChar = "." Then Tasto = 44

        ' Verifica che se viene premuta la virgola, questa non sia in prima posizione
        If CType(sender, Janus.Windows.GridEX.EditControls.NumericEditBox).TextLength = 0 And Tasto = 44 Then Tasto = 0

        ' Verifica che se viene premuta la virgola, questa non sia già presente
        If Tasto = 44 And CType(sender, Janus.Windows.GridEX.EditControls.NumericEditBox).Text.IndexOf(",") > 0 Then Tasto = 0

        ' Rejected keys are passed on as Chr(0).
        e.KeyChar = Chr(Tasto)
    End Sub

    Private Sub edPunti_ValueChanged(sender As Object, e As EventArgs) Handles edPunti.ValueChanged
        ' Euro value of the entered points, e.g. 150 points at 0.05 euro per point show € 7,50.
        ' With no promo the rate stays 0 and this is always zero.
        edSconto.Value = CDec(edPunti.Value) * euroxpunto
    End Sub
End Class
