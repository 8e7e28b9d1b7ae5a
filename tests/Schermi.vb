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

    Private mFinestra As Form
    Private mRisposteAttive As Integer

    ''' <summary>
    ''' Clicks the ribbon command of that key (frmDorvoRio.Ribbon1_CommandClick) on its tab. The main window
    ''' stays hidden; its view panel is shown in a window of its own, so that a view loaded there runs its
    ''' Load before the main window reports it loaded, as in the program. Returns the view loaded.
    ''' </summary>
    Public Function Ribbon(ByVal key As String) As DorvoRio.viewBase
        If mFinestra Is Nothing Then
            mFinestra = New Form With {.Width = 1000, .Height = 700}
            mFinestra.Controls.Add(Principale.Controls.Find("uiVistaPanelContainer", True)(0))
            mFinestra.Show()
        End If
        Dim clic As Action = Sub()
                                 ' the tab holding the command is chosen first, which opens the view panel (Ribbon1_SelectedTabChanged)
                                 Principale.scaricaTabViste(Nothing, True)
                                 Principale.Ribbon1_CommandClick(Nothing, New Janus.Windows.Ribbon.CommandEventArgs(New Janus.Windows.Ribbon.ButtonCommand With {.Key = key}))
                                 Application.DoEvents()
                             End Sub
        ' a window the load opens unasked (an error) is closed, unless the caller answers them
        If mRisposteAttive > 0 Then clic() Else Risponde(clic)
        Return Principale.objCurrentView.myView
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

    ''' <summary>Presses the key in the control, as the user does (its KeyDown handlers run).</summary>
    Public Sub Tasto(ByVal c As Control, ByVal key As Keys)
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(c, {New KeyEventArgs(key)})
    End Sub

    ''' <summary>Types the text in the control key by key, as the user does: each key down, its character, and in a text box the character written where the caret is.</summary>
    Public Sub Scrivi(ByVal c As Control, ByVal testo As String)
        For Each ch As Char In testo
            Tasto(c, If(Char.IsDigit(ch), Keys.D0 + (AscW(ch) - AscW("0"c)), Keys.Divide))
            Dim e As New KeyPressEventArgs(ch)
            GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(c, {e})
            If Not e.Handled AndAlso TypeOf c Is TextBoxBase Then CType(c, TextBoxBase).SelectedText = ch
        Next
    End Sub

    ''' <summary>
    ''' Queues the window message (a mouse button, a key) for the control as the display's input comes, for the message
    ''' loop to take: Application.DoEvents, or the loop of the modal window opened next.
    ''' </summary>
    Public Sub Accoda(ByVal c As Control, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)
        Dim post As Reflection.MethodInfo = GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUI").GetMethods(Reflection.BindingFlags.Static Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).First(Function(m) m.Name = "PostMessage" AndAlso m.GetParameters()(0).ParameterType Is GetType(IntPtr))
        post.Invoke(Nothing, {c.Handle, [Enum].ToObject(post.GetParameters()(1).ParameterType, msg), New IntPtr(wParam), New IntPtr(lParam)})
    End Sub

    ''' <summary>An answer that confirms: Si, else OK, whichever the window shows, else its accept button.</summary>
    Public Function Conferma() As Action(Of Form)
        Return Sub(f)
                   Dim b As Button = f.Controls.Find("btnSi", True).Concat(f.Controls.Find("btnOK", True)).OfType(Of Button).FirstOrDefault(Function(x) x.Visible)
                   If b IsNot Nothing Then b.PerformClick() Else f.AcceptButton.PerformClick()
               End Sub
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
        mRisposteAttive += 1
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
            Try
                azione()
                ' the screen settles (what the program posted to itself runs)
                Application.DoEvents()
            Finally
                mRisposteAttive -= 1
            End Try
        End Using
        Return messaggi
    End Function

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


    ''' <summary>The pages a print document prints, drawn on white (as its preview draws them).</summary>
    Public Function PagineStampate(ByVal doc As Drawing.Printing.PrintDocument) As List(Of Drawing.Bitmap)
        Dim anteprima As New Drawing.Printing.PreviewPrintController
        doc.PrintController = anteprima
        doc.Print()
        Dim pagine As New List(Of Drawing.Bitmap)
        For Each p As Drawing.Printing.PreviewPageInfo In anteprima.GetPreviewPageInfo
            Dim bmp As New Drawing.Bitmap(p.Image.Width, p.Image.Height)
            Using g As Drawing.Graphics = Drawing.Graphics.FromImage(bmp)
                g.Clear(Drawing.Color.White)
                g.DrawImage(p.Image, 0, 0)
            End Using
            pagine.Add(bmp)
        Next
        Return pagine
    End Function

    Private Iterator Function Discendenti(ByVal c As Control) As IEnumerable(Of Control)
        For Each figlio As Control In c.Controls
            Yield figlio
            For Each d As Control In Discendenti(figlio)
                Yield d
            Next
        Next
    End Function

End Module
