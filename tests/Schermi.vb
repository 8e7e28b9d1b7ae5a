Imports System.Windows.Forms

' Screens as the user drives them: a view shown in a window (so its Load runs), its commands and
' buttons clicked, and the modal windows it opens answered one after the other.
Public Module Schermi

    ''' <summary>Shows the view or form as the program does, so that its Load runs.</summary>
    Public Function Apri(Of T As {Control, New})() As T
        Dim v As New T
        Dim f As Form = TryCast(v, Form)
        If f Is Nothing Then
            f = New Form With {.Width = 1000, .Height = 700}
            v.Dock = DockStyle.Fill
            f.Controls.Add(v)
        End If
        f.Show()
        Application.DoEvents()
        Return v
    End Function

    ''' <summary>
    ''' Clicks the ribbon command of that key (frmDorvoRio.Ribbon1_CommandClick) on its tab and shows the view it
    ''' loads in a window of its own (the main window stays hidden), so that the view's Load runs.
    ''' </summary>
    Public Function Ribbon(ByVal key As String) As DorvoRio.viewBase
        ' the tab holding the command is chosen first, which opens the view panel (Ribbon1_SelectedTabChanged)
        Principale.scaricaTabViste(Nothing, True)
        Principale.Ribbon1_CommandClick(Nothing, New Janus.Windows.Ribbon.CommandEventArgs(New Janus.Windows.Ribbon.ButtonCommand With {.Key = key}))
        Dim v As DorvoRio.viewBase = Principale.objCurrentView.myView
        Dim f As New Form With {.Width = 1000, .Height = 700}
        f.Controls.Add(v)
        f.Show()
        Application.DoEvents()
        Return v
    End Function

    ''' <summary>The program's main window, the default instance (My.Forms) its own code reaches.</summary>
    Public Function Principale() As frmDorvoRio
        Dim myProject As Type = GetType(frmDorvoRio).Assembly.GetType("DorvoRio.My.MyProject")
        Dim forms As Object = myProject.GetProperty("Forms", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing)
        Return CType(forms.GetType.GetProperty("frmDorvoRio").GetValue(forms), frmDorvoRio)
    End Function

    ''' <summary>The control of that name inside the screen (late bound, as the stand-ins' types are the program's).</summary>
    Public Function Ctl(ByVal schermo As Control, ByVal nome As String) As Object
        Dim trovati() As Control = schermo.Controls.Find(nome, True)
        If trovati.Length = 0 Then Throw New ArgumentException(nome & " non trovato in " & schermo.Name)
        Return trovati(0)
    End Function

    ''' <summary>Clicks the command of that key on the screen's command bars, as the user does.</summary>
    Public Sub Comando(ByVal schermo As Control, ByVal key As String)
        For Each item As ToolStripItem In Voci(schermo)
            Dim c As Janus.Windows.UI.CommandBars.UICommand = TryCast(item.Tag, Janus.Windows.UI.CommandBars.UICommand)
            If c IsNot Nothing AndAlso c.Key = key Then
                item.PerformClick()
                Return
            End If
        Next
        Throw New ArgumentException("comando " & key & " non trovato")
    End Sub

    Private Iterator Function Voci(ByVal c As Control) As IEnumerable(Of ToolStripItem)
        If TypeOf c Is ToolStrip Then
            For Each i As ToolStripItem In CType(c, ToolStrip).Items
                Yield i
            Next
        End If
        For Each figlio As Control In c.Controls
            For Each i As ToolStripItem In Voci(figlio)
                Yield i
            Next
        Next
    End Function

    ''' <summary>An answer that clicks the button of that name.</summary>
    Public Function Clic(ByVal nome As String) As Action(Of Form)
        Return Sub(f) CType(Ctl(f, nome), Button).PerformClick()
    End Function

    ''' <summary>An answer to a file dialog (Mono's own window): the file name typed, then Save or Open.</summary>
    Public Function FileScelto(ByVal percorso As String) As Action(Of Form)
        Return Sub(f)
                   Dim controlli As List(Of Control) = f.Controls.Cast(Of Control).ToList
                   controlli.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown AndAlso c.GetType Is GetType(ComboBox)).Text = percorso
                   controlli.OfType(Of Button).First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Runs azione; each modal window it opens gets the next answer (a window with none left is
    ''' closed). Returns the messages of the program's message boxes, in order.
    ''' </summary>
    Public Function Risponde(ByVal azione As Action, ByVal ParamArray risposte() As Action(Of Form)) As List(Of String)
        Dim coda As New Queue(Of Action(Of Form))(risposte)
        Dim visti As New HashSet(Of Form)
        Dim messaggi As New List(Of String)
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                       If f.Modal AndAlso f.Visible AndAlso visti.Add(f) Then
                                           Dim msg() As Control = f.Controls.Find("lblMsg", True)
                                           If msg.Length > 0 Then messaggi.Add(msg(0).Text)
                                           Dim risposta As Action(Of Form) = If(coda.Count > 0, coda.Dequeue, Sub(x) x.Close())
                                           f.BeginInvoke(risposta, f)
                                       End If
                                   Next
                               End Sub
            t.Start()
            azione()
        End Using
        Return messaggi
    End Function

End Module
