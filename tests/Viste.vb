Imports System.Windows.Forms

' The views that finish their setup when the main window reports them loaded (CurrentView.LoadedObjectView):
' the main window's view panel is shown in a window of its own, so a view loaded there runs its Load first, as
' in the program.
Public Module Viste

    Private mFinestra As Form

    ''' <summary>Clicks the ribbon command of that key and returns the view it loads in the main window's view panel.</summary>
    Public Function Vista(ByVal key As String) As DorvoRio.viewBase
        Principale.scaricaTabViste(Nothing, True)
        If mFinestra Is Nothing Then
            Dim contenitore As Control = Principale.Controls.Find("uiVistaPanelContainer", True)(0)
            ' the article searches the start builds (frmDorvoRio.Init)
            GetType(frmDorvoRio).GetMethod("Init", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Principale, Nothing)
            mFinestra = New Form With {.Width = 1000, .Height = 700}
            mFinestra.Controls.Add(contenitore)
            mFinestra.Show()
        End If
        Principale.Ribbon1_CommandClick(Nothing, New Janus.Windows.Ribbon.CommandEventArgs(New Janus.Windows.Ribbon.ButtonCommand With {.Key = key}))
        Application.DoEvents()
        Return Principale.objCurrentView.myView
    End Function

    ''' <summary>Presses the shortcut key of the view's command of that key, as the user does (the command manager runs it).</summary>
    Public Sub Scorciatoia(ByVal vista As DorvoRio.viewBase, ByVal key As String)
        Dim manager As Janus.Windows.UI.CommandBars.UICommandManager = vista.cmdViewManager
        Dim tasti As Keys = CType(manager.Commands(key).Shortcut, Keys)
        If Not CBool(manager.GetType.GetMethod("ProcessShortcut", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(manager, {tasti})) Then
            Throw New ArgumentException("tasto di " & key & " non attivo")
        End If
    End Sub

    ''' <summary>Other tests insert movements by MAX + 1: the program's movement counter is moved past them.</summary>
    Public Sub ContatoreMovimenti()
        TestDb.Sql("IF NOT EXISTS (SELECT 1 FROM Contatore WHERE IDContatore = 'Movimento') INSERT INTO Contatore (IDContatore, Valore) VALUES ('Movimento', 0); " &
                   "UPDATE Contatore SET Valore = (SELECT MAX(IDMovimento) FROM Movimento) WHERE IDContatore = 'Movimento' AND Valore < (SELECT MAX(IDMovimento) FROM Movimento)")
    End Sub

    ''' <summary>
    ''' A preferences view of that ribbon command: its check box turned over and OK clicked; the setting reads back
    ''' from the settings file and the view is closed.
    ''' </summary>
    Public Sub PreferenzaSalvata(ByVal key As String, ByVal casella As String, ByVal impostazione As Func(Of Boolean))
        Dim valore As Boolean = Not impostazione()
        Dim v As DorvoRio.viewBase = Vista(key)
        Ctl(v, casella).Checked = valore
        Ctl(v, "btnOK").PerformClick()
        DorvoRio.Manager.CFGManager.caricaImpostazioni()
        Xunit.Assert.Equal(valore, impostazione())
        Xunit.Assert.Null(Principale.objCurrentView.myView)
    End Sub

End Module
