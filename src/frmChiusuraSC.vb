Imports DorvoRio.Manager
Imports DorvoRio.fendalia.common

''' <summary>
''' Day closure (Tirella) of a shop: the day's totals by payment type, worked out by
''' ScontrinoManager.Tirella from the receipts not yet annulled, beside the amounts counted by the
''' operator. Conferma saves the closure and closes the day's receipts (Tirella.Salva).
''' </summary>
Public Class frmChiusuraSC

    Private mIDNegozio As String
    Private mGiornata As Date
    Private mTirella As ScontrinoManager.Tirella

    ''' <summary>
    ''' The counted amounts and the note are those already saved for the day (zero and empty for a
    ''' new closure). FondoCassa is the cash the drawer held at opening and Prelievi the cash taken
    ''' out during the day: they only give the cash expected in the drawer.
    ''' </summary>
    Public Sub New(ByVal IDNegozio As String, ByVal Data As Date, ByVal ConfermatoCONT As Decimal, ByVal ConfermatoPOS As Decimal, ByVal ConfermatoCARTA As Decimal, ByVal ConfermatoASSEGNI As Decimal, ByVal ConfermatoALTRO As Decimal, ByVal Note As String, ByVal FondoCassa As Decimal, ByVal Prelievi As Decimal)
        InitializeComponent()

        mIDNegozio = IDNegozio
        mGiornata = Data.Date
        ' One closure a shop a day: every till of the shop is totalled (no till number).
        mTirella = New ScontrinoManager.Tirella(IDNegozio, mGiornata, frmDorvoRio.lstofThread, -1, If(CFGManager.Modalita.ToUpper = "SERVER", "SERVER", "NEW"))

        edConfermatoCONT.Value = ConfermatoCONT
        edConfermatoPOS.Value = ConfermatoPOS
        edConfermatoCARTA.Value = ConfermatoCARTA
        edConfermatoASSEGNI.Value = ConfermatoASSEGNI
        edConfermatoALTRO.Value = ConfermatoALTRO
        edNote.Text = If(Note, "")
        edFondoCassa.Value = FondoCassa
        edPrelievi.Value = Prelievi
    End Sub

    Private Sub frmChiusuraSC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

        lblGiornata.Text = mIDNegozio & " - " & mGiornata.ToLongDateString
        edCalcolatoCONT.Value = mTirella.TotaleCONT
        edCalcolatoPOS.Value = mTirella.TotalePOS
        edCalcolatoCARTA.Value = mTirella.TotaleCARTA
        edCalcolatoASSEGNI.Value = mTirella.TotaleASSEGNI
        edCalcolatoALTRO.Value = mTirella.TotaleALTRO
        edCalcolato.Value = mTirella.TotaleCONT + mTirella.TotalePOS + mTirella.TotaleCARTA + mTirella.TotaleASSEGNI + mTirella.TotaleALTRO
        edCapi.Value = mTirella.Capi
        AggiornaTotali()
    End Sub

    Private Function Valore(ByVal ed As Janus.Windows.GridEX.EditControls.NumericEditBox) As Decimal
        If ed.Value Is Nothing OrElse ed.Value Is DBNull.Value Then Return 0D
        Return CDec(ed.Value)
    End Function

    ''' <summary>
    ''' Total counted, and the cash expected in the drawer: cash taken plus opening cash less cash
    ''' taken out.
    ''' </summary>
    Private Sub AggiornaTotali() Handles edConfermatoCONT.ValueChanged, edConfermatoPOS.ValueChanged, edConfermatoCARTA.ValueChanged, edConfermatoASSEGNI.ValueChanged, edConfermatoALTRO.ValueChanged, edFondoCassa.ValueChanged, edPrelievi.ValueChanged
        If mTirella Is Nothing Then Return
        edConfermato.Value = Valore(edConfermatoCONT) + Valore(edConfermatoPOS) + Valore(edConfermatoCARTA) + Valore(edConfermatoASSEGNI) + Valore(edConfermatoALTRO)
        edContantiAttesi.Value = mTirella.TotaleCONT + Valore(edFondoCassa) - Valore(edPrelievi)
    End Sub

    Private Sub Conferma()
        Try
            Cursor.Current = Cursors.WaitCursor
            mTirella.Salva(Valore(edConfermatoCONT), Valore(edConfermatoPOS), Valore(edConfermatoCARTA), Valore(edConfermatoASSEGNI), Valore(edConfermatoALTRO), edNote.Text, CurrentUser.GetInstance.Nome)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            MyLog.SystemError("frmChiusuraSC", "Errore nella chiusura della giornata " & mIDNegozio & " " & mGiornata.ToShortDateString, ex)
            frmMsgBox.MostraMessaggio("Errore nella chiusura della giornata: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub Annulla()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Conferma()
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Annulla()
    End Sub

    Private Sub frmChiusuraSC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F10
                Conferma()
            Case Keys.Escape, Keys.F4
                Annulla()
        End Select
    End Sub

End Class
