Imports System.IO
Imports DorvoRio.Manager

Partial Public Class viewScontrini

    ''' <summary>
    ''' The receipt's totals from its rows: amount (rows are signed, returns negative), pieces,
    ''' list value of the pieces, and the total less the header deduction.
    ''' </summary>
    Private Sub CalcolaTotale()
        Dim totale, capi, prezzoCapi As Decimal
        Dim valore As Func(Of Object, Decimal) = Function(v) If(v Is Nothing OrElse v Is DBNull.Value, 0D, CDec(v))
        For Each r As Janus.Windows.GridEX.GridEXRow In gridArticoli.GetDataRows
            If r.RowType <> Janus.Windows.GridEX.RowType.Record Then Continue For
            Dim quantita As Decimal = valore(r.Cells("Quantita").Value)
            totale += valore(r.Cells("Importo").Value)
            capi += quantita
            prezzoCapi += quantita * valore(r.Cells("PrezzoArticolo").Value)
        Next
        edTotale.Value = totale
        edNrCapi.Value = capi
        edPrzCapi.Value = prezzoCapi
        edTotaleScontato.Value = totale - CDec(edDeduzione.Value)
    End Sub

    ''' <summary>
    ''' The amount of a line: Prezzo with Sconto percent and the Deduzione per piece, times
    ''' Quantita, by the rules of ValoriRiga (a RES line is negative). Arrotondato False gives the
    ''' discounted unit price times the quantity, before the rounding gap is taken off.
    ''' </summary>
    Public Shared Function CalcolaImporto(ByVal Quantita As Integer, ByVal Prezzo As Decimal, ByVal Sconto As Integer, ByVal Deduzione As Integer,
                                          ByVal TipoVendita As String, ByVal Arrotondato As Boolean) As Decimal
        Dim vr As New ValoriRiga(Prezzo, Quantita, Sconto, Deduzione, ScontrinoManager.String2TipoVendita(TipoVendita))
        Return If(Arrotondato, vr.ImportoFinale, vr.ImportoFinale + vr.Approssimazione)
    End Function

    ''' <summary>F2: the discount of the current row, or of the row AttivaRiga picks.</summary>
    Public Sub ApplicaScontoSuRiga()
        gridArticoli.CancelCurrentEdit()
        Dim RigaSel As Integer
        If gridArticoli.GetRow() IsNot Nothing AndAlso gridArticoli.GetRow().RowType = Janus.Windows.GridEX.RowType.Record Then
            RigaSel = gridArticoli.Row
        Else
            RigaSel = AttivaRiga(False)
        End If
        If RigaSel >= 0 Then ApplicaSconto(RigaSel)
    End Sub

    ''' <summary>With open tables kept (ScontriniSalvaTavoli), this receipt's heading goes to its tab's TestataNN.csv.</summary>
    Private Sub SalvaTestataScontrinoSuFile()
        If Not CFGManager.ScontriniSalvaTavoli Then Exit Sub
        Try
            Dim tavolo As New frmDorvoRio.TavoloAperto(uiPanelProva.Text, txtDescrizioneAggiuntiva.Text, IDNegozio, If(Data = Nothing, Now, Data), Posizione, Tipoconto)
            tavolo.SalvaTestata(CInt(GetIDScontrinoTab()))
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("viewSc", "Errore nel salvataggio del tavolo aperto", ex)
        End Try
    End Sub

    ''' <summary>The receipt is closed: its table is no longer open.</summary>
    Private Sub EliminaFileDiRecupero()
        Try
            Dim nomeFile As String = frmDorvoRio.TavoloAperto.NomeFile(CInt(GetIDScontrinoTab()))
            If File.Exists(nomeFile) Then File.Delete(nomeFile)
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("viewSc", "Errore nella cancellazione del tavolo aperto", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Raised by every view container when a view is unloaded: once this view has been disposed
    ''' with its container, it stops listening to the main window.
    ''' </summary>
    Private Sub UnLoad()
        If Not IsDisposed Then Exit Sub
        RemoveHandler frmDorvoRio.VistaPanelSelectedPanelChanged, AddressOf VistaPanelSelectedPanelChanged
        For Each cv As CurrentView In New CurrentView() {frmDorvoRio.objCurrentView, frmDorvoRio.objCurrentView1, frmDorvoRio.objCurrentView2,
                frmDorvoRio.objCurrentView3, frmDorvoRio.objCurrentView4, frmDorvoRio.objCurrentView5, frmDorvoRio.objCurrentView6,
                frmDorvoRio.objCurrentView7, frmDorvoRio.objCurrentView8, frmDorvoRio.objCurrentView9, frmDorvoRio.objCurrentView10,
                frmDorvoRio.objCurrentView11, frmDorvoRio.objCurrentView12, frmDorvoRio.objCurrentView13, frmDorvoRio.objCurrentView14,
                frmDorvoRio.objCurrentView15, frmDorvoRio.objCurrentView16, frmDorvoRio.objCurrentView17, frmDorvoRio.objCurrentView18,
                frmDorvoRio.objCurrentView19, frmDorvoRio.objCurrentView20}
            If cv IsNot Nothing Then RemoveHandler cv.UnloadedObjectView, AddressOf UnLoad
        Next
    End Sub

End Class
