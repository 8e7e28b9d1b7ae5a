Imports System.Drawing.Printing
Imports DorvoRio.Manager

''' <summary>
''' The additional receipt printer: a copy of the receipt (the configured header, then each line's
''' description with its quantity and barcode, returns without quantity) printed as text on a
''' printer of the system, lines cut to the printer's width.
''' </summary>
Public Class StampanteAlternativa

    Private mStampa As PrintDocument
    Private mLunghezzaMassima As Integer
    Private mIntervalloAttesa As Integer
    Private mRighe As List(Of String)

    ''' <param name="IntervalloAttesa">milliseconds waited after each copy, so the printer can keep up</param>
    Public Sub New(ByVal NomeStampante As String, ByVal LunghezzaMassima As Integer, ByVal IntervalloAttesa As Integer)
        mStampa = New PrintDocument
        mStampa.PrinterSettings.PrinterName = NomeStampante
        mLunghezzaMassima = LunghezzaMassima
        mIntervalloAttesa = IntervalloAttesa
        AddHandler mStampa.PrintPage, AddressOf StampaPagina
    End Sub

    Public Sub Stampa(ByVal sc As ScontrinoManager.Scontrino, ByVal NumeroCopie As Integer)
        mRighe = New List(Of String)
        For Each riga As String In Split(CFGManager.TestataScontrinoAggiuntivo, vbCrLf)
            Aggiungi(riga)
        Next
        For Each r As ScontrinoManager.Scontrino.Riga In sc.Righe
            If r.TipoDiVendita = ScontrinoManager.Scontrino.TipoVendita.Reso Then
                Aggiungi(r.Descrizione)
            Else
                Aggiungi(r.Descrizione & " x" & r.Quantita.ToString)
            End If
            If r.Barcode <> "" Then Aggiungi(r.Barcode)
        Next
        For copia As Integer = 1 To NumeroCopie
            mStampa.Print()
            Threading.Thread.Sleep(mIntervalloAttesa)
        Next
    End Sub

    Public Sub ChiudiConnessione()
        RemoveHandler mStampa.PrintPage, AddressOf StampaPagina
        mStampa.Dispose()
    End Sub

    Private Sub Aggiungi(ByVal testo As String)
        If mLunghezzaMassima > 0 AndAlso testo.Length > mLunghezzaMassima Then testo = testo.Substring(0, mLunghezzaMassima)
        mRighe.Add(testo)
    End Sub

    Private Sub StampaPagina(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Using carattere As New Font(FontFamily.GenericMonospace, 9)
            Dim y As Single = e.MarginBounds.Top
            For Each riga As String In mRighe
                e.Graphics.DrawString(riga, carattere, Brushes.Black, e.MarginBounds.Left, y)
                y += carattere.GetHeight(e.Graphics)
            Next
        End Using
    End Sub

End Class
