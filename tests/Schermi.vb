Imports System.Windows.Forms

' Screens in tests: a view is hosted in a window as the main window hosts it, its commands are
' clicked on its own command bar, and every modal window that opens meanwhile is handed to the next
' answer given (message boxes, with no answer left, are answered Si / OK).
Public Module Schermi

    ''' <summary>Shows the view in a window, so that its Load runs.</summary>
    Public Function Ospita(Of T As Control)(ByVal vista As T) As T
        Dim f As New Form With {.Width = 1000, .Height = 700}
        vista.Dock = DockStyle.Fill
        f.Controls.Add(vista)
        f.Show()
        Application.DoEvents()
        Return vista
    End Function

    ''' <summary>The texts of the message boxes shown during the last Esegui.</summary>
    Public ReadOnly Messaggi As New List(Of String)

    ''' <summary>Runs azione; the modal windows it opens get the answers in order.</summary>
    Public Sub Esegui(ByVal azione As Action, ByVal ParamArray risposte() As Action(Of Form))
        Messaggi.Clear()
        Dim coda As New Queue(Of Action(Of Form))(risposte)
        Dim visti As New HashSet(Of Form)
        Dim errore As Exception = Nothing
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                       If f.Visible AndAlso f.Modal AndAlso visti.Add(f) Then
                                           Dim testo = f.Controls.Find("lblMsg", True).FirstOrDefault
                                           If testo IsNot Nothing Then Messaggi.Add(testo.Text)
                                           Dim risposta As Action(Of Form) = If(coda.Count > 0, coda.Dequeue(), Sub(m) Premi(m, "btnSi", "btnOK"))
                                           ' from the window's own loop, so that the windows it opens get their turn
                                           f.BeginInvoke(Sub()
                                                             Try
                                                                 risposta(f)
                                                             Catch ex As Exception
                                                                 errore = ex
                                                                 f.Close()
                                                             End Try
                                                         End Sub)
                                       End If
                                   Next
                               End Sub
            t.Start()
            azione()
        End Using
        If errore IsNot Nothing Then Throw New InvalidOperationException("risposta a una finestra", errore)
    End Sub

    ''' <summary>The control of that name (late bound, as the tests run with Strict off).</summary>
    Public Function Campo(ByVal c As Control, ByVal nome As String) As Object
        Return c.Controls.Find(nome, True).First
    End Function

    ''' <summary>Clicks the first of the named buttons that is shown.</summary>
    Public Sub Premi(ByVal c As Control, ByVal ParamArray nomi() As String)
        For Each nome As String In nomi
            Dim b = c.Controls.Find(nome, True).FirstOrDefault
            If b IsNot Nothing AndAlso b.Visible Then CType(b, IButtonControl).PerformClick() : Exit Sub
        Next
    End Sub

    ''' <summary>The program's main window: its default instance, the one the views reach.</summary>
    Public Function Principale() As DorvoRio.frmDorvoRio
        Dim forms As Object = GetType(DorvoRio.frmDorvoRio).Assembly.GetType("DorvoRio.My.MyProject") _
            .GetProperty("Forms", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
        Return CType(forms.GetType.GetProperty("frmDorvoRio").GetValue(forms), DorvoRio.frmDorvoRio)
    End Function

    ''' <summary>Loads the view by name into a panel of its own, through the main window's CurrentView as the
    ''' ribbon commands do.</summary>
    Public Function Carica(ByVal nomeVista As String) As Control
        Dim principale As DorvoRio.frmDorvoRio = Schermi.Principale()
        principale.objCurrentView = New DorvoRio.CurrentView(Ospita(New Janus.Windows.UI.Dock.UIPanelInnerContainer), "DorvoRio.exe", Nothing)
        principale.objCurrentView.LoadObjectView(nomeVista)
        Application.DoEvents()
        Return principale.objCurrentView.myView
    End Function

    ''' <summary>The answer to a file dialog: the file's name typed in it, then its OK button.</summary>
    Public Function NomeFile(ByVal percorso As String) As Action(Of Form)
        Return Sub(f)
                   Discendenti(f).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = percorso
                   f.AcceptButton.PerformClick()
               End Sub
    End Function

    ''' <summary>Clicks the command with that key on the view's command bars.</summary>
    Public Sub Comando(ByVal vista As Control, ByVal chiave As String)
        For Each barra As ToolStrip In Discendenti(vista).OfType(Of ToolStrip)
            For Each voce As ToolStripItem In barra.Items
                If voce.Tag IsNot Nothing AndAlso TypeOf voce.Tag Is Janus.Windows.UI.CommandBars.UICommand AndAlso
                   CType(voce.Tag, Janus.Windows.UI.CommandBars.UICommand).Key = chiave Then voce.PerformClick() : Exit Sub
            Next
        Next
        Throw New ArgumentException("comando " & chiave)
    End Sub

    Private Iterator Function Discendenti(ByVal c As Control) As IEnumerable(Of Control)
        For Each figlio As Control In c.Controls
            Yield figlio
            For Each d As Control In Discendenti(figlio)
                Yield d
            Next
        Next
    End Function

End Module
