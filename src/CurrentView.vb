' Hosts one view at a time inside a docked panel container. A view is either created by reflection
' from a type name in the assembly loaded once by the constructor, or handed in already built as a
' viewFatture. Each load shows a wait splash over frmDorvoRio and disables its menu. When
' Manager.CFGManager.Multiscontrini is off or frmDorvoRio.objTabViewOpened is not above zero, the
' load first clears the container; otherwise it only shows the parent UIPanel. It then locks the
' view's command bars and panels, docks the view to fill and raises LoadedObjectView. Load errors
' are caught, so the function returns False and re-enables the menu.
Imports System.Windows.Forms
Imports Janus.Windows.UI.Dock

Public Class CurrentView
    Private myAssembly As System.Reflection.Assembly
    Private myAssemblyName As String
    Private myCurrentType As Type
    Private myContainer As UIPanelInnerContainer
    Public myView As viewBase
    Public myVisualStyle As Janus.Windows.Common.VisualStyleManager

    Public Event LoadedObjectView(ByVal currObjView As String)
    Public Event UnloadedObjectView()

    ''' <summary>
    ''' Any failure from Assembly.LoadFrom, such as a missing or invalid file, is rethrown as one
    ''' Exception with the original as inner exception; every later load by type name resolves
    ''' against this assembly.
    ''' </summary>
    Public Sub New(ByRef myContainer As UIPanelInnerContainer, ByVal myAssemblyName As String, ByRef vs As Janus.Windows.Common.VisualStyleManager)
        Try
            Me.myContainer = myContainer
            Me.myVisualStyle = vs
            Me.myAssemblyName = myAssemblyName
            Me.myAssembly = System.Reflection.Assembly.LoadFrom(myAssemblyName)
        Catch ex As Exception
            Throw New Exception("Errore nella visualizzazione della view.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Controls are disposed before the myView reference is dropped, so the old view leaves the
    ''' container; UnloadedObjectView is raised even when no view was loaded.
    ''' </summary>
    Public Sub UnloadObjectView()
        CancellaControlli()
        If Not myView Is Nothing Then
            myView = Nothing
            GC.Collect()
        End If
        RaiseEvent UnloadedObjectView()
    End Sub

    ''' <summary>
    ''' DatiModificati is read before the menu is disabled because the final menu state depends on
    ''' it. Example: with Multiscontrini on, objTabViewOpened = 2 and DatiModificati True, the menu
    ''' stays disabled after the load.
    ''' </summary>
    Public Function LoadObjectView(ByVal currObjView As String) As Boolean
        Dim wSplash As frmSplashWait = New frmSplashWait
        Try
            Dim wDatiModificati As Boolean = frmDorvoRio.DatiModificati
            frmDorvoRio.AbilitazioneMenu(False)
            wSplash.Show(frmDorvoRio)
            wSplash.Update()

            If Not Manager.CFGManager.Multiscontrini OrElse frmDorvoRio.objTabViewOpened <= 0 Then
                Me.UnloadObjectView()
            Else
                CType(Me.myContainer.Parent, UIPanel).Show()
            End If

            ' GetType returns Nothing for an unknown name instead of throwing, so the check raises
            ' an exception that the Catch turns into a False result; currObjView must be the
            ' namespace-qualified type name.
            myCurrentType = myAssembly.GetType(currObjView)
            If myCurrentType Is Nothing Then
                Throw New Exception("Non riesco a caricare l'oggetto " & currObjView)
            End If
            myView = Nothing
            ' The container stays hidden while the new view is added and configured; the DoEvents
            ' calls let pending layout and paint messages run before and after it is shown again.
            myContainer.Visible = False
            ' The type needs a public parameterless constructor and must derive from viewBase,
            ' otherwise CreateInstance or CType throws and the load returns False.
            myView = CType(Activator.CreateInstance(myCurrentType), viewBase)
            myView.cmdViewMain.LockCommandBar = Janus.Windows.UI.InheritableBoolean.True
            myView.cmdViewManager.AllowCustomize = Janus.Windows.UI.InheritableBoolean.False
            myView.cmdViewManager.AllowClose = Janus.Windows.UI.InheritableBoolean.False
            myView.cmdViewManager.ShowAddRemoveButton = Janus.Windows.UI.InheritableBoolean.False
            myView.cmdViewManager.ShowCustomizeButton = Janus.Windows.UI.InheritableBoolean.False
            myView.cmdViewManager.ShowQuickCustomizeMenu = False
            myView.UiPanelManager1.AllowPanelDrag = False
            myView.UiPanelManager1.AllowPanelDrop = False
            myView.UiPanelManager1.AllowPanelResize = False
            myContainer.Controls.Add(myView)
            myView.Dock = DockStyle.Fill
            Application.DoEvents()
            myContainer.Visible = True
            Application.DoEvents()
            wSplash.Close()
            If Not Manager.CFGManager.Multiscontrini OrElse frmDorvoRio.objTabViewOpened <= 0 Then
                frmDorvoRio.AbilitazioneMenu(True)
            Else
                frmDorvoRio.AbilitazioneMenu(Not wDatiModificati)
            End If
            RaiseEvent LoadedObjectView(currObjView)
            Return True
        Catch ex As Exception
            ' Visibility is restored because the failure may come after the container was hidden
            ' above.
            myContainer.Visible = True
            wSplash.Close()
            frmDorvoRio.AbilitazioneMenu(True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same flow as the string overload, but without reflection; the view comes from the caller and
    ''' the event carries the control's Name.
    ''' </summary>
    Public Function LoadObjectView(ByRef appViewFatture As viewFatture) As Boolean
        Dim wSplash As frmSplashWait = New frmSplashWait
        Try
            Dim wDatiModificati As Boolean = frmDorvoRio.DatiModificati
            frmDorvoRio.AbilitazioneMenu(False)
            wSplash.Show(frmDorvoRio)
            wSplash.Update()

            If Not Manager.CFGManager.Multiscontrini OrElse frmDorvoRio.objTabViewOpened <= 0 Then
                Me.UnloadObjectView()
            Else
                CType(Me.myContainer.Parent, UIPanel).Show()
            End If
            myView = Nothing
            myContainer.Visible = False
            myView = appViewFatture
            myContainer.Controls.Add(myView)
            myView.cmdViewMain.LockCommandBar = Janus.Windows.UI.InheritableBoolean.True
            myView.cmdViewManager.AllowCustomize = Janus.Windows.UI.InheritableBoolean.False
            myView.cmdViewManager.AllowClose = Janus.Windows.UI.InheritableBoolean.False
            myView.cmdViewManager.ShowAddRemoveButton = Janus.Windows.UI.InheritableBoolean.False
            myView.cmdViewManager.ShowCustomizeButton = Janus.Windows.UI.InheritableBoolean.False
            myView.cmdViewManager.ShowQuickCustomizeMenu = False
            myView.UiPanelManager1.AllowPanelDrag = False
            myView.UiPanelManager1.AllowPanelDrop = False
            myView.UiPanelManager1.AllowPanelResize = False
            myContainer.Controls.Add(myView)
            myView.Dock = DockStyle.Fill
            Application.DoEvents()
            myContainer.Visible = True
            Application.DoEvents()
            wSplash.Close()
            If Not Manager.CFGManager.Multiscontrini OrElse frmDorvoRio.objTabViewOpened <= 0 Then
                frmDorvoRio.AbilitazioneMenu(True)
            Else
                frmDorvoRio.AbilitazioneMenu(Not wDatiModificati)
            End If
            RaiseEvent LoadedObjectView(appViewFatture.Name)
            Return True
        Catch ex As Exception
            wSplash.Close()
            frmDorvoRio.AbilitazioneMenu(True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Counts down because disposing a child removes it from Controls and shifts the later indexes,
    ''' so counting up would skip controls or run past the end.
    ''' </summary>
    Private Sub CancellaControlli()
        Dim c As Control
        For i As Integer = myContainer.Controls.Count - 1 To 0 Step -1
            c = myContainer.Controls(i)
            c.Dispose()
            Application.DoEvents()
        Next
    End Sub
End Class
