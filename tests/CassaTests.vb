Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports DorvoRio.Manager
Imports Xunit

' The till (CLIENT mode): receipts made in viewScontrini as the ribbon opens it, printed through
' CassaManager on the POS for .NET stand-in, whose journal PointOfService.journal.txt is read back.
Public Class CassaTests

    ''' <summary>Answers the program's modal windows as a user would, pressing the named button.</summary>
    Private Class Risposte
        Implements IDisposable
        Private ReadOnly timer As New Timer With {.Interval = 100}
        Public ReadOnly Bottoni As New Dictionary(Of String, String)
        Public ReadOnly Messaggi As New List(Of String)

        Public Sub New()
            AddHandler timer.Tick, AddressOf Rispondi
            timer.Start()
        End Sub

        Private Sub Rispondi(sender As Object, e As EventArgs)
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                If Not f.Modal OrElse Not f.Visible Then Continue For
                Dim nome As String = f.GetType.Name
                If nome = "frmMsgBox" Then Messaggi.Add(f.Controls.Find("lblMsg", True)(0).Text)
                Dim bottone As String = Nothing
                If Not Bottoni.TryGetValue(nome, bottone) Then bottone = If(f.Controls.Find("btnSi", True).Any(Function(c) c.Visible), "btnSi", "btnOK")
                CType(f.Controls.Find(bottone, True)(0), Button).PerformClick()
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            timer.Dispose()
        End Sub
    End Class

    Private Shared Function Chiama(oggetto As Object, metodo As String, ParamArray argomenti() As Object) As Object
        Dim m As MethodInfo = oggetto.GetType.GetMethods(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).First(Function(x) x.Name = metodo AndAlso x.GetParameters.Length = argomenti.Length)
        Return m.Invoke(oggetto, argomenti)
    End Function

    ''' <summary>A control or field the designer declares (Friend) or the class keeps to itself.</summary>
    Private Shared Function Membro(oggetto As Object, nome As String) As Object
        Dim t As Type = oggetto.GetType
        While t IsNot Nothing
            Dim p As PropertyInfo = t.GetProperty(nome, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly)
            If p IsNot Nothing Then Return p.GetValue(oggetto)
            Dim f As FieldInfo = t.GetField(nome, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly)
            If f IsNot Nothing Then Return f.GetValue(oggetto)
            t = t.BaseType
        End While
        Throw New MissingMemberException(oggetto.GetType.Name, nome)
    End Function

    ''' <summary>Runs a command of a view's toolbar as a click does.</summary>
    Private Shared Sub Comando(vista As Control, chiave As String)
        Dim cm = CType(Membro(vista, "cmdViewManager"), Janus.Windows.UI.CommandBars.UICommandManager)
        Chiama(vista, "cmdViewManager_CommandClick", cm, New Janus.Windows.UI.CommandBars.CommandEventArgs(cm.Commands.Cast(Of Janus.Windows.UI.CommandBars.UICommand).First(Function(c) c.Key = chiave)))
    End Sub

    ''' <summary>The main window's default instance (My.Forms), through which the program opens its views.</summary>
    Private Shared Function Principale() As DorvoRio.frmDorvoRio
        Dim my As Type = GetType(DorvoRio.frmDorvoRio).Assembly.GetType("DorvoRio.My.MyProject")
        Dim forms As Object = my.GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Nothing)
        Return CType(forms.GetType.GetProperty("frmDorvoRio").GetValue(forms), DorvoRio.frmDorvoRio)
    End Function

    ''' <summary>
    ''' Shows a view as the main window's panel does, and starts it as its LoadedObjectView
    ''' notification does (VistaCaricata); the view is disposed with its window.
    ''' </summary>
    Private Shared Function Apri(vista As Control) As Control
        ' the main window's view tab, selected as the ribbon leaves it
        Dim pannello = CType(Membro(Principale, "uiVistaPanel"), Janus.Windows.UI.Dock.UIPanel)
        pannello.Closed = False
        CType(Membro(Principale, "uiTabVistaPanel"), Janus.Windows.UI.Dock.UIPanelGroup).SelectedPanel = pannello
        Dim finestra As New Form With {.Width = 1200, .Height = 800}
        vista.Dock = DockStyle.Fill
        finestra.Controls.Add(vista)
        finestra.Show()
        Chiama(vista, "VistaCaricata", vista.Name)
        Return vista
    End Function

    ''' <summary>Lines read in from a barcode file ("code;quantity" a line), as '<= Da File' does.</summary>
    Private Shared Sub Righe(vista As Control, ParamArray righe() As String)
        Dim elenco As String = Path.GetTempFileName
        File.WriteAllLines(elenco, righe)
        Chiama(vista, "CaricaArticoliDaFile", elenco)
        File.Delete(elenco)
    End Sub

    ''' <summary>A shop of its own, the till's shop, with one article of 50.00.</summary>
    Private Shared Function NuovoNegozio() As String
        CFGManager.caricaImpostazioni()
        TestDb.Connetti("CLIENT")
        Dim negozio As String = "C" & Guid.NewGuid.ToString("N").Substring(0, 8)
        TestDb.Sql("INSERT INTO Negozio (IDNegozio, Descrizione, Citta) VALUES (@p0, 'Cassa di prova', 'Milano')", negozio)
        TestDb.Sql("INSERT INTO Articolo (IDArticolo, Articolo, Descrizione, Taglia, Colore, Gruppo, Famiglia, Sesso, Linea, Tipologia, Continuativo, Fascia, Reparto, Tema, " &
                   "Occasione, Costo, Prezzo, Prezzo1, Prezzo2, Prezzo3, Prezzo4, Prezzo5, Stato, Tipo, DataIns, UserIns, DataMod, UserMod, Anno, Azione, Collezione, DataUltimoPrezzo, " &
                   "Marchio, NumStagione, Stagione, Uscita, StatoPrezzo, LockArticolo, Categoria, StatoPrezzoClient, StampaInStagione, CMP, Iva, Um) VALUES (@p0, @p0, 'Giacca prova', '48', 'NE', 'G', 'F', 'U', 'L', '', 'n', " &
                   "'A', 'R', 'T', 'O', 20, 50, 50, 50, 50, 50, 50, 'Visibile', 'Intero', GETDATE(), 'test', GETDATE(), 'test', '24', '', 'C', GETDATE(), 'M', '1', 'P', 'U', 'Aperto', 'Editabile', 0, 'Aperto', 1, 20, '22', 'PZ')", negozio & "A")
        CFGManager.IDNegozio = negozio
        CFGManager.StagioneCorrente = "P 2024"
        CFGManager.Multiscontrini = False
        CFGManager.ScontriniApriTouchAllAvvio = False
        CFGManager.TipoCassa = CassaManager.TipoCassa.OPOS
        CFGManager.LeggiDatiDaCassa = True
        CFGManager.EmettiScontrinoFiscale = True
        CFGManager.ChiediDatiPagamento = False
        CFGManager.ChiudiScontrino = False
        CFGManager.ScontriniControllaMarchio = False
        Return negozio
    End Function

    <Fact>
    Public Sub J53_receipt_confirmed_is_printed_on_the_register_and_saved()
        Dim negozio As String = NuovoNegozio()
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewScontrini)
            Righe(v, negozio & "A;1")
            Comando(v, "Salva")
            Assert.Empty(r.Messaggi)
        End Using
        ' the register's own number, the last receipt its journal closed
        Dim chiuso As String = File.ReadLines("PointOfService.journal.txt").Last(Function(l) l.Contains("RECEIPT CLOSED #"))
        Assert.Equal("sf." & chiuso.Substring(chiuso.IndexOf("#") + 1), CStr(TestDb.Sql("SELECT TipoPagamento + CAST(NumeroScontrinoCassa AS nvarchar(10)) FROM ScontrinoT WHERE IDNegozio = @p0 AND Totale = 50", negozio)))
        Assert.Contains("ITEM 'Giacca prova' price=50", File.ReadAllText("PointOfService.journal.txt"))
    End Sub

End Class
