' Shows one store's takings for one register and day, split by payment type, with their sum and
' the item count. The constructor builds the Tirella from the store, register and day. Load copies
' its per-type totals and item count into fields and sums them. Shown writes these values into the
' text boxes. Escape or the cancel button closes the form.
Imports DorvoRio.Manager

Public Class frmTotaliSC
    Dim IDNegozio As String
    Dim Giornata As Date
    Dim NrCassa As Integer

    Dim CalcolatoCONT As Decimal
    Dim CalcolatoPOS As Decimal
    Dim CalcolatoCARTA As Decimal
    Dim CalcolatoASSEGNI As Decimal
    Dim CalcolatoALTRO As Decimal
    Dim CalcolatoTotale As Decimal
    Dim NrCapi As Integer
    ''' <summary>
    ''' Created in the constructor, so its totals are ready when Load reads them.
    ''' </summary>
    Dim Tirella As ScontrinoManager.Tirella

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Close()
    End Sub

    Public Sub New(ByVal Negozio As String, ByVal NrCassa As Integer, ByVal Data As Date)

        InitializeComponent()

        IDNegozio = Negozio
        Me.NrCassa = NrCassa
        Giornata = Data
        ' Only the date part of Data is passed, so any time of day it carries is dropped.
        Tirella = New ScontrinoManager.Tirella(Negozio, Giornata.Date, frmDorvoRio.lstofThread, NrCassa, "NEW")

    End Sub

    Private Sub frmTotaliSC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Windows.Forms.Keys.Escape
                Me.Close()

        End Select

    End Sub
    Private Sub frmTotaliSC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

        CalcolatoCONT = Tirella.TotaleCONT
        CalcolatoPOS = Tirella.TotalePOS
        CalcolatoCARTA = Tirella.TotaleCARTA
        CalcolatoASSEGNI = Tirella.TotaleASSEGNI
        CalcolatoALTRO = Tirella.TotaleALTRO

        ' The total is the plain sum of the five per-type amounts, e.g. 100 cash + 50 POS + 0 + 0
        ' + 0 gives 150.
        CalcolatoTotale = CalcolatoCONT + CalcolatoPOS + CalcolatoCARTA + CalcolatoASSEGNI + CalcolatoALTRO

        NrCapi = Tirella.Capi

    End Sub

    Private Sub frmTotaliSC_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        gDatiChiusura.Text = "Totali per cassa n. " & NrCassa.ToString

        ' When the shown day is not today, the day label keeps that day and the time line adds
        ' today's date, so the reading time is not taken for part of that day.
        If Now.ToLongDateString <> Giornata.ToLongDateString Then

            lblGiornata.Text = Giornata.ToLongDateString
            lblOrario.Text = Now.ToShortDateString() + " " + Now.ToLongTimeString

        Else
            lblGiornata.Text = Now.ToLongDateString
            lblOrario.Text = Now.ToLongTimeString

        End If

        edCalcolato.Text = CalcolatoTotale.ToString
        edCalcolatoCONT.Text = CalcolatoCONT.ToString
        edCalcolatoPOS.Text = CalcolatoPOS.ToString
        edCalcolatoCARTA.Text = CalcolatoCARTA.ToString
        edCalcolatoASSEGNI.Text = CalcolatoASSEGNI.ToString
        edCalcolatoALTRO.Text = CalcolatoALTRO.ToString


        edCapi.Text = NrCapi.ToString

    End Sub

    Private Sub Esci()

        ' Setting OK before closing lets a modal caller tell this exit from Escape or cancel,
        ' which close without setting a result.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub



End Class
