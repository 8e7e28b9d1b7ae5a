' Opens the receipt view in one of the tab panels of uiTabVistaPanel, chosen by a zero-based
' index. Each index from 0 to 20 has its own CurrentView field and panel. The CurrentView is
' created the first time its tab is used and reused afterwards. The method then reopens, raises
' and selects that panel and loads the viewScontrini view into it. The chosen CurrentView is
' stored in objCurrentViewShow so the shared steps after the Select can set the view's tab number
' and add one to objTabViewOpened.
Imports DorvoRio.Database
Imports DorvoRio.Ordine


Partial Public Class frmDorvoRio
    Inherits System.Windows.Forms.Form



#Region "ApertuaScontrini"
    ''' <summary>
    ''' tabVista picks the panel slot, starting at 0. An index outside the panel range does nothing
    ''' at all: no panel is shown and objTabViewOpened stays the same.
    ''' </summary>
    Private Sub ApriNuovoTabScontrini(ByVal tabVista As Int32)

        ' Used only after the Select, to give the loaded view the index of the tab it sits in.
        Dim objView As viewScontrini

        ' Bounds check against the panels that really exist. For example, with 21 panels Count is
        ' 21, so 0 to 20 pass while -1 or 21 are ignored. The Case list below must cover every
        ' index this check lets through, because a new panel needs its own Case to be selected.
        If tabVista >= 0 AndAlso tabVista < uiTabVistaPanel.Panels.Count Then
            ' Every Case runs the same five steps with its own field, container and panel: create
            ' the CurrentView if needed, reopen, raise, select, load, then record the view as
            ' shown.
            Select Case tabVista

                Case 0
                    ' Lazy creation. On a second call with the same index, the existing
                    ' CurrentView and its container are reused instead of building another one.
                    If objCurrentView Is Nothing Then
                        ' All cases pass "DorvoRio.exe" and VisualStyleManager1 in the same way.
                        ' Only the container differs, and it decides which panel the view is drawn
                        ' into.
                        objCurrentView = New CurrentView(uiVistaPanelContainer, "DorvoRio.exe", VisualStyleManager1)
                    End If

                    ' Clearing Closed makes a panel that was closed earlier visible again before
                    ' it is raised and selected.
                    uiVistaPanel.Closed = False
                    uiVistaPanel.BringToFront()
                    ' Makes this panel the active tab of uiTabVistaPanel, so the receipt view
                    ' being loaded is the one the user sees.
                    uiTabVistaPanel.SelectPanel(uiVistaPanel, True)
                    ' The view is loaded by its type name as a string. The cast after the Select
                    ' relies on this name giving a viewScontrini instance.
                    objCurrentView.LoadObjectView("DorvoRio.viewScontrini")
                    ' Records the CurrentView just prepared, so the code after the Select can work
                    ' without knowing which Case ran.
                    objCurrentViewShow = objCurrentView

                ' Same steps as case 0, using objCurrentView1 and uiVista1Panel.
                Case 1
                    If objCurrentView1 Is Nothing Then
                        objCurrentView1 = New CurrentView(uiVista1PanelContainer, "DorvoRio.exe", VisualStyleManager1)
                    End If

                    uiVista1Panel.Closed = False
                    uiVista1Panel.BringToFront()
                    uiTabVistaPanel.SelectPanel(uiVista1Panel, True)
                    objCurrentView1.LoadObjectView("DorvoRio.viewScontrini")
                    objCurrentViewShow = objCurrentView1

                Case 2
                    If objCurrentView2 Is Nothing Then
                        objCurrentView2 = New CurrentView(uiVista2PanelContainer, "DorvoRio.exe", VisualStyleManager1)
                    End If

                    uiVista2Panel.Closed = False
                    uiVista2Panel.BringToFront()
                    uiTabVistaPanel.SelectPanel(uiVista2Panel, True)
                    objCurrentView2.LoadObjectView("DorvoRio.viewScontrini")
                    objCurrentViewShow = objCurrentView2

                Case 3
                    If objCurrentView3 Is Nothing Then
                        objCurrentView3 = New CurrentView(uiVista3PanelContainer, "DorvoRio.exe", VisualStyleManager1)
                    End If

                    uiVista3Panel.Closed = False
                    uiVista3Panel.BringToFront()
                    uiTabVistaPanel.SelectPanel(uiVista3Panel, True)
                    objCurrentView3.LoadObjectView("DorvoRio.viewScontrini")
                    objCurrentViewShow = objCurrentView3

                ' Cases 4 to 20 match the pattern exactly. Only the number in the field and panel
                ' names changes, and it always equals the Case value.
                Case 4
                    If objCurrentView4 Is Nothing Then
                        objCurrentView4 = New CurrentView(uiVista4PanelContainer, "DorvoRio.exe", VisualStyleManager1)
                    End If

                    uiVista4Panel.Closed = False
                    uiVista4Panel.BringToFront()
                    uiTabVistaPanel.SelectPanel(uiVista4Panel, True)
                    objCurrentView4.LoadObjectView("DorvoRio.viewScontrini")
                    objCurrentViewShow = objCurrentView4

                Case 5
                    If objCurrentView5 Is Nothing Then
                        objCurrentView5 = New CurrentView(uiVista5PanelContainer, "DorvoRio.exe", VisualStyleManager1)
                    End If

                    uiVista5Panel.Closed = False
                    uiVista5Panel.BringToFront()
                    uiTabVistaPanel.SelectPanel(uiVista5Panel, True)
                    objCurrentView5.LoadObjectView("DorvoRio.viewScontrini")
                    objCurrentViewShow = objCurrentView5

                Case 6
                    If objCurrentView6 Is Nothing Then
                        objCurrentView6 = New CurrentView(uiVista6PanelContainer, "DorvoRio.exe", VisualStyleManager1)
                    End If

                    uiVista6Panel.Closed = False
                    uiVista6Panel.BringToFront()
                    uiTabVistaPanel.SelectPanel(uiVista6Panel, True)
                    objCurrentView6.LoadObjectView("DorvoRio.viewScontrini")
                    objCurrentViewShow = objCurrentView6

                Case 7
                    If objCurrentView7 Is Nothing Then
                        objCurrentView7 = New CurrentView(uiVista7PanelContainer, "DorvoRio.exe", VisualStyleManager1)
                    End If

                    uiVista7Panel.Closed = False
                    uiVista7Panel.BringToFront()
                    uiTabVistaPanel.SelectPanel(uiVista7Panel, True)
                    objCurrentView7.LoadObjectView("DorvoRio.viewScontrini")
                    objCurrentViewShow = objCurrentView7

                Case 8
                    If objCurrentView8 Is Nothing Then
                        objCurrentView8 = New CurrentView(uiVista8PanelContainer, "DorvoRio.exe", VisualStyleManager1)
                    End If

                    uiVista8Panel.Closed = False
                    uiVista8Panel.BringToFront()
                    uiTabVistaPanel.SelectPanel(uiVista8Panel, True)
                    objCurrentView8.LoadObjectView("DorvoRio.viewScontrini")
                    objCurrentViewShow = objCurrentView8

                Case 9
                    If objCurrentView9 Is Nothing Then
                        objCurrentView9 = New CurrentView(uiVista9PanelContainer, "DorvoRio.exe", VisualStyleManager1)
                    End If

                    uiVista9Panel.Closed = False
                    uiVista9Panel.BringToFront()
                    uiTabVistaPanel.SelectPanel(uiVista9Panel, True)
                    objCurrentView9.LoadObjectView("DorvoRio.viewScontrini")
                    objCurrentViewShow = objCurrentView9


                ' Two-digit slots work the same way. For example, tabVista = 10 uses
                ' objCurrentView10 with uiVista10PanelContainer and selects uiVista10Panel.
                Case 10
                    If objCurrentView10 Is Nothing Then
                        objCurrentView10 = New CurrentView(uiVista10PanelContainer, "DorvoRio.exe", VisualStyleManager1)
                    End If

                    uiVista10Panel.Closed = False
                    uiVista10Panel.BringToFront()
                    uiTabVistaPanel.SelectPanel(uiVista10Panel, True)
                    objCurrentView10.LoadObjectView("DorvoRio.viewScontrini")
                    objCurrentViewShow = objCurrentView10


                Case 11
                    If objCurrentView11 Is Nothing Then
                        objCurrentView11 = New CurrentView(uiVista11PanelContainer, "DorvoRio.exe", VisualStyleManager1)
                    End If

                    uiVista11Panel.Closed = False
                    uiVista11Panel.BringToFront()
                    uiTabVistaPanel.SelectPanel(uiVista11Panel, True)
                    objCurrentView11.LoadObjectView("DorvoRio.viewScontrini")
                    objCurrentViewShow = objCurrentView11


                Case 12
                    If objCurrentView12 Is Nothing Then
                        objCurrentView12 = New CurrentView(uiVista12PanelContainer, "DorvoRio.exe", VisualStyleManager1)
                    End If

                    uiVista12Panel.Closed = False
                    uiVista12Panel.BringToFront()
                    uiTabVistaPanel.SelectPanel(uiVista12Panel, True)
                    objCurrentView12.LoadObjectView("DorvoRio.viewScontrini")
                    objCurrentViewShow = objCurrentView12


                Case 13
                    If objCurrentView13 Is Nothing Then
                        objCurrentView13 = New CurrentView(uiVista13PanelContainer, "DorvoRio.exe", VisualStyleManager1)
                    End If

                    uiVista13Panel.Closed = False
                    uiVista13Panel.BringToFront()
                    uiTabVistaPanel.SelectPanel(uiVista13Panel, True)
                    objCurrentView13.LoadObjectView("DorvoRio.viewScontrini")
                    objCurrentViewShow = objCurrentView13


                Case 14
                    If objCurrentView14 Is Nothing Then
                        objCurrentView14 = New CurrentView(uiVista14PanelContainer, "DorvoRio.exe", VisualStyleManager1)
                    End If

                    uiVista14Panel.Closed = False
                    uiVista14Panel.BringToFront()
                    uiTabVistaPanel.SelectPanel(uiVista14Panel, True)
                    objCurrentView14.LoadObjectView("DorvoRio.viewScontrini")
                    objCurrentViewShow = objCurrentView14

                ' When changing the load step, every Case has to be changed, because each one
                ' repeats the view name on its own.
                Case 15
                    If objCurrentView15 Is Nothing Then
                        objCurrentView15 = New CurrentView(uiVista15PanelContainer, "DorvoRio.exe", VisualStyleManager1)
                    End If

                    uiVista15Panel.Closed = False
                    uiVista15Panel.BringToFront()
                    uiTabVistaPanel.SelectPanel(uiVista15Panel, True)
                    objCurrentView15.LoadObjectView("DorvoRio.viewScontrini")
                    objCurrentViewShow = objCurrentView15

                Case 16
                    If objCurrentView16 Is Nothing Then
                        objCurrentView16 = New CurrentView(uiVista16PanelContainer, "DorvoRio.exe", VisualStyleManager1)
                    End If

                    uiVista16Panel.Closed = False
                    uiVista16Panel.BringToFront()
                    uiTabVistaPanel.SelectPanel(uiVista16Panel, True)
                    objCurrentView16.LoadObjectView("DorvoRio.viewScontrini")
                    objCurrentViewShow = objCurrentView16

                Case 17
                    If objCurrentView17 Is Nothing Then
                        objCurrentView17 = New CurrentView(uiVista17PanelContainer, "DorvoRio.exe", VisualStyleManager1)
                    End If

                    uiVista17Panel.Closed = False
                    uiVista17Panel.BringToFront()
                    uiTabVistaPanel.SelectPanel(uiVista17Panel, True)
                    objCurrentView17.LoadObjectView("DorvoRio.viewScontrini")
                    objCurrentViewShow = objCurrentView17

                Case 18
                    If objCurrentView18 Is Nothing Then
                        objCurrentView18 = New CurrentView(uiVista18PanelContainer, "DorvoRio.exe", VisualStyleManager1)
                    End If

                    uiVista18Panel.Closed = False
                    uiVista18Panel.BringToFront()
                    uiTabVistaPanel.SelectPanel(uiVista18Panel, True)
                    objCurrentView18.LoadObjectView("DorvoRio.viewScontrini")
                    objCurrentViewShow = objCurrentView18

                Case 19
                    If objCurrentView19 Is Nothing Then
                        objCurrentView19 = New CurrentView(uiVista19PanelContainer, "DorvoRio.exe", VisualStyleManager1)
                    End If

                    uiVista19Panel.Closed = False
                    uiVista19Panel.BringToFront()
                    uiTabVistaPanel.SelectPanel(uiVista19Panel, True)
                    objCurrentView19.LoadObjectView("DorvoRio.viewScontrini")
                    objCurrentViewShow = objCurrentView19

                ' Last slot handled. 20 is the highest index that opens a panel, whatever Count
                ' allows.
                Case 20
                    If objCurrentView20 Is Nothing Then
                        objCurrentView20 = New CurrentView(uiVista20PanelContainer, "DorvoRio.exe", VisualStyleManager1)
                    End If

                    uiVista20Panel.Closed = False
                    uiVista20Panel.BringToFront()
                    uiTabVistaPanel.SelectPanel(uiVista20Panel, True)
                    objCurrentView20.LoadObjectView("DorvoRio.viewScontrini")
                    ' After this, objCurrentViewShow holds objCurrentView20, the view the shared
                    ' steps below will act on.
                    objCurrentViewShow = objCurrentView20

            End Select

            ' myView can be Nothing if loading produced no view. In that case the tab number is
            ' not set, but the counter below is still increased.
            If objCurrentViewShow.myView IsNot Nothing Then
                ' CType throws an InvalidCastException if myView is an object of a type other than
                ' viewScontrini. This is why the load calls must keep naming that type.
                objView = CType(objCurrentViewShow.myView, viewScontrini)
                ' Tells the view which tab it occupies. For example, a call with tabVista = 3
                ' leaves NumeroTabScontrino = 3 on the view inside uiVista3Panel.
                objView.NumeroTabScontrino = tabVista
            End If

            ' Increased once for each call that passes the bounds check, even when an existing
            ' CurrentView was reused. Calling twice with index 0 therefore adds 2.
            objTabViewOpened = objTabViewOpened + 1

        End If
    End Sub

#End Region

End Class
