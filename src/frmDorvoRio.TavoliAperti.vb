Imports System.IO
Imports DorvoRio.Manager

''' <summary>
''' Open tables (CFGManager.ScontriniSalvaTavoli): each receipt tab N (00-20) keeps its heading in
''' ScontriniPathTavoli\TestataNN.csv, so the tables still open are shown again at the next start.
''' </summary>
Partial Public Class frmDorvoRio

    ''' <summary>Raised with the receipt tab just selected (multiple receipts).</summary>
    Public Delegate Sub VistaPanelSelectedPanelChangedEventHandler(ByVal selectedPanel As Janus.Windows.UI.Dock.UIPanelBase)

    ''' <summary>
    ''' The heading of an open table (bill): one line "Nome;IDNegozio;Data;X;Y;TipoConto;Titolo",
    ''' the title last because the user types it and it may hold the separator.
    ''' </summary>
    Public Class TavoloAperto
        Public Property Nome As String
        Public Property Titolo As String
        Public Property IDNegozio As String
        ' The day of its receipt, with no time, as NuovoScontrino dates a receipt.
        Public Property Data As Date
        Public Property Posizione As Point
        ' The tag of the palette label it was dropped from: "0" counter, "1" table, "2" bill, other.
        Public Property TipoConto As String

        Public Sub New(ByVal Nome As String, ByVal Titolo As String, ByVal IDNegozio As String, ByVal Data As Date, ByVal Posizione As Point, ByVal TipoConto As String)
            Me.Nome = Nome : Me.Titolo = Titolo : Me.IDNegozio = IDNegozio
            Me.Data = Data.Date : Me.Posizione = Posizione : Me.TipoConto = TipoConto
        End Sub

        ''' <summary>Reads the text of a TestataNN.csv file.</summary>
        Public Sub New(ByVal Testata As String)
            Dim campi As String() = Testata.TrimEnd(ControlChars.Cr, ControlChars.Lf).Split(New Char() {";"c}, 7)
            Nome = campi(0)
            IDNegozio = campi(1)
            Data = Date.Parse(campi(2), Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.RoundtripKind)
            Posizione = New Point(CInt(campi(3)), CInt(campi(4)))
            TipoConto = campi(5)
            Titolo = campi(6)
        End Sub

        Public Shared Function NomeFile(ByVal NumeroTavolo As Integer) As String
            Return Path.Combine(CFGManager.ScontriniPathTavoli, "Testata" & NumeroTavolo.ToString("00") & ".csv")
        End Function

        ''' <summary>Writes the heading as table (tab) NumeroTavolo.</summary>
        Public Sub SalvaTestata(ByVal NumeroTavolo As Integer)
            Directory.CreateDirectory(CFGManager.ScontriniPathTavoli)
            File.WriteAllText(NomeFile(NumeroTavolo), String.Join(";", New String() {Nome, IDNegozio, Data.ToString("o", Globalization.CultureInfo.InvariantCulture),
                                                                                      Posizione.X.ToString, Posizione.Y.ToString, TipoConto, Titolo}))
        End Sub
    End Class

    ''' <summary>The folder of the open tables is made before the receipt view writes to it.</summary>
    Private Sub CreaFileTavoliVuoti()
        Directory.CreateDirectory(CFGManager.ScontriniPathTavoli)
    End Sub

    ''' <summary>Opens a receipt tab for each table saved as still open; False when there is none.</summary>
    Private Function CaricaTavoliRimastiAperti() As Boolean
        Dim aperti As Boolean = False
        For i As Integer = 0 To 20
            If File.Exists(TavoloAperto.NomeFile(i)) Then
                ApriNuovoTabScontrini(i)
                aperti = True
            End If
        Next
        Return aperti
    End Function

End Class
