Imports System.Windows.Forms

' The program's windows as its users drive them: the main window (the default instance its own code
' reaches), its ribbon commands and the views they load, the modal windows they open answered one
' after the other.
Public Module Avvio

    ''' <summary>
    ''' Clicks the ribbon command of that key and returns the view it loads. The main window's view panel
    ''' is shown in a window of its own (the main window stays hidden: its Shown is the start), so a view
    ''' runs its Load before the panel reports it loaded, as in the program.
    ''' </summary>
    Public Function VistaDa(ByVal key As String) As DorvoRio.viewBase
        Dim f As frmDorvoRio = Schermi.Principale()
        ' still in the hidden main window (moved out once, it stays in its window)
        Dim contenitore As Control = f.Controls.Find("uiVistaPanelContainer", True).FirstOrDefault
        If contenitore IsNot Nothing Then
            Dim finestra As New Form With {.Width = 1000, .Height = 700}
            finestra.Controls.Add(contenitore)
            finestra.Show()
        End If
        Comanda(key)
        Return f.objCurrentView.myView
    End Function

    Private mInizializzate As New List(Of frmDorvoRio)

    ''' <summary>
    ''' What the start does: the settings read, then once the user is in the view panel opened, Init (the article searches
    ''' built, the register initialised). Done once for each main window (the default one when none).
    ''' </summary>
    Public Sub AvvioInizializzato(Optional ByVal principale As frmDorvoRio = Nothing)
        If principale Is Nothing Then principale = Schermi.Principale()
        If mInizializzate.Contains(principale) Then Exit Sub
        mInizializzate.Add(principale)
        Manager.CFGManager.caricaImpostazioni()
        Dim vista As Janus.Windows.UI.Dock.UIPanel = Membro(principale, "uiVistaPanel")
        vista.Closed = False
        CType(Membro(principale, "uiMainPanel"), Janus.Windows.UI.Dock.UIPanelGroup).SelectedPanel = vista
        Chiama(principale, "Init")
    End Sub

    ''' <summary>The login window's answer: user name and password typed, OK clicked.</summary>
    Public Function Accedi(ByVal nome As String, ByVal password As String) As Action(Of Form)
        Return Sub(f)
                   CType(Ctl(f, "txtNome"), TextBox).Text = nome
                   CType(Ctl(f, "txtPassword"), TextBox).Text = password
                   Clic("btnOK")(f)
               End Sub
    End Function

    ''' <summary>Clicks the ribbon command of that key on the main window (the default one when none), as the user does.</summary>
    Public Sub Comanda(ByVal key As String, Optional ByVal principale As frmDorvoRio = Nothing)
        If principale Is Nothing Then principale = Schermi.Principale()
        AvvioInizializzato(principale)
        principale.Ribbon1_CommandClick(Nothing, New Janus.Windows.Ribbon.CommandEventArgs(New Janus.Windows.Ribbon.ButtonCommand With {.Key = key}))
        Application.DoEvents()
    End Sub

    ''' <summary>Runs a member of the window that only its own events reach (a handler, a private step).</summary>
    Public Function Chiama(ByVal oggetto As Object, ByVal nome As String, ByVal ParamArray argomenti() As Object) As Object
        Return oggetto.GetType.GetMethod(nome, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).Invoke(oggetto, argomenti)
    End Function

    ''' <summary>A field or property of the window that the designer keeps Friend (a ribbon command, a private state).</summary>
    Public Function Membro(ByVal oggetto As Object, ByVal nome As String) As Object
        Const tutti As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic
        Dim p As Reflection.PropertyInfo = oggetto.GetType.GetProperty(nome, tutti)
        If p IsNot Nothing Then Return p.GetValue(oggetto)
        Return oggetto.GetType.GetField(nome, tutti).GetValue(oggetto)
    End Function

    ''' <summary>
    ''' Runs azione; each modal window it opens gets the next answer (a window with none left is
    ''' closed). Returns the messages of the program's message boxes, in order.
    ''' </summary>
    Public Function Rispondendo(ByVal azione As Action, ByVal ParamArray risposte() As Action(Of Form)) As List(Of String)
        Dim coda As New Queue(Of Action(Of Form))(risposte)
        Dim visti As New HashSet(Of Form)
        Dim messaggi As New List(Of String)
        Dim errore As Exception = Nothing
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                       If f.Modal AndAlso f.Visible AndAlso visti.Add(f) Then
                                           If TypeOf f Is frmMsgBox Then messaggi.Add(CType(Ctl(f, "lblMsg"), Control).Text)
                                           Dim risposta As Action(Of Form) = If(coda.Count > 0, coda.Dequeue, Sub(x) x.Close())
                                           f.BeginInvoke(Sub()
                                                             Try
                                                                 risposta(f)
                                                             Catch ex As Exception
                                                                 ' an answer that fails closes its window and fails the test
                                                                 If errore Is Nothing Then errore = ex
                                                                 f.Close()
                                                             End Try
                                                         End Sub)
                                       End If
                                   Next
                               End Sub
            t.Start()
            azione()
        End Using
        If errore IsNot Nothing Then Throw New InvalidOperationException("risposta non riuscita", errore)
        Return messaggi
    End Function

End Module
