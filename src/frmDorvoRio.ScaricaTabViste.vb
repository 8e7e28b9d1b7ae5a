' Closes one view tab or every view tab of the form's tab group, unloads the view object held for
' each closed tab, and keeps a shared count of open view tabs that decides when the base tab comes
' back. The twenty-one panels uiVistaPanel and uiVista1Panel to uiVista20Panel pair by position
' with objCurrentView and objCurrentView1 to objCurrentView20, and both methods rely on that
' pairing to find the view behind a panel. scaricaTabViste does the closing and, when the count
' reaches zero, reopens uiVistaPanel with its view. The SelectedPanelChanged handler tracks
' whichever tab becomes selected. Both end by storing the selected panel's name in
' selectedPanelName and raising VistaPanelSelectedPanelChanged, so listeners get the same
' notification whichever path changed the tab.
Imports System.Drawing.Printing
Imports Janus.Windows.GridEX
Imports DorvoRio.clsUpdates
Imports DorvoRio.clsImportaDocumenti
Imports System.Transactions
Imports Microsoft.PointOfService
Imports System.Data.SqlClient
Imports System.ServiceProcess
Imports System.Management
Imports System.Runtime.InteropServices

Partial Public Class frmDorvoRio
    Inherits System.Windows.Forms.Form

#Region " VISTA TABELLA "

    ''' <summary>
    ''' vistaPanel is matched against the Name of each view panel, and a value that matches none of
    ''' them, such as the default Nothing, closes all of them. apriVistaDiDefault decides whether
    ''' the base tab is reopened once no view tab is counted as open; passing False leaves the group
    ''' without a reopened base tab, so the caller chooses what to show next.
    ''' </summary>
    Public Sub scaricaTabViste(Optional ByVal vistaPanel As String = Nothing, Optional ByVal apriVistaDiDefault As Boolean = True)

        ' Select Case compares the string with each panel's Name in order and runs only the first
        ' match, so the panel names must be distinct for every branch to be reachable.
        Select Case vistaPanel
            ' Each single-panel branch follows the same steps: clear the tab caption, close the
            ' panel, take one off the open count, then unload the paired view if one was ever
            ' created. The variable keeps its reference after the unload, and for the base slot
            ' the creation check further down reuses that object.
            Case uiVistaPanel.Name
                uiVistaPanel.Text = ""
                uiVistaPanel.Closed = True
                ' The decrement does not check whether the panel was open beforehand; the <= 0
                ' test below treats zero and any negative value alike as no tab open.
                objTabViewOpened -= 1
                ' A slot whose view was never created holds Nothing, so this check guards the
                ' unload call.
                If Not objCurrentView Is Nothing Then
                    objCurrentView.UnloadObjectView()
                End If

            ' Branches for panels 1 to 20 repeat the same pattern, each with its own panel and
            ' view pair.
            Case uiVista1Panel.Name
                uiVista1Panel.Text = ""
                uiVista1Panel.Closed = True
                objTabViewOpened -= 1
                If Not objCurrentView1 Is Nothing Then
                    objCurrentView1.UnloadObjectView()
                End If

            Case uiVista2Panel.Name
                uiVista2Panel.Text = ""
                uiVista2Panel.Closed = True
                objTabViewOpened -= 1
                If Not objCurrentView2 Is Nothing Then
                    objCurrentView2.UnloadObjectView()
                End If

            Case uiVista3Panel.Name
                uiVista3Panel.Text = ""
                uiVista3Panel.Closed = True
                objTabViewOpened -= 1
                If Not objCurrentView3 Is Nothing Then
                    objCurrentView3.UnloadObjectView()
                End If

            Case uiVista4Panel.Name
                uiVista4Panel.Text = ""
                uiVista4Panel.Closed = True
                objTabViewOpened -= 1
                If Not objCurrentView4 Is Nothing Then
                    objCurrentView4.UnloadObjectView()
                End If

            Case uiVista5Panel.Name
                uiVista5Panel.Text = ""
                uiVista5Panel.Closed = True
                objTabViewOpened -= 1
                If Not objCurrentView5 Is Nothing Then
                    objCurrentView5.UnloadObjectView()
                End If

            Case uiVista6Panel.Name
                uiVista6Panel.Text = ""
                uiVista6Panel.Closed = True
                objTabViewOpened -= 1
                If Not objCurrentView6 Is Nothing Then
                    objCurrentView6.UnloadObjectView()
                End If

            Case uiVista7Panel.Name
                uiVista7Panel.Text = ""
                uiVista7Panel.Closed = True
                objTabViewOpened -= 1
                If Not objCurrentView7 Is Nothing Then
                    objCurrentView7.UnloadObjectView()
                End If

            Case uiVista8Panel.Name
                uiVista8Panel.Text = ""
                uiVista8Panel.Closed = True
                objTabViewOpened -= 1
                If Not objCurrentView8 Is Nothing Then
                    objCurrentView8.UnloadObjectView()
                End If

            Case uiVista9Panel.Name
                uiVista9Panel.Text = ""
                uiVista9Panel.Closed = True
                objTabViewOpened -= 1
                If Not objCurrentView9 Is Nothing Then
                    objCurrentView9.UnloadObjectView()
                End If

            Case uiVista10Panel.Name
                uiVista10Panel.Text = ""
                uiVista10Panel.Closed = True
                objTabViewOpened -= 1
                If Not objCurrentView10 Is Nothing Then
                    objCurrentView10.UnloadObjectView()
                End If

            Case uiVista11Panel.Name
                uiVista11Panel.Text = ""
                uiVista11Panel.Closed = True
                objTabViewOpened -= 1
                If Not objCurrentView11 Is Nothing Then
                    objCurrentView11.UnloadObjectView()
                End If

            Case uiVista12Panel.Name
                uiVista12Panel.Text = ""
                uiVista12Panel.Closed = True
                objTabViewOpened -= 1
                If Not objCurrentView12 Is Nothing Then
                    objCurrentView12.UnloadObjectView()
                End If

            Case uiVista13Panel.Name
                uiVista13Panel.Text = ""
                uiVista13Panel.Closed = True
                objTabViewOpened -= 1
                If Not objCurrentView13 Is Nothing Then
                    objCurrentView13.UnloadObjectView()
                End If

            Case uiVista14Panel.Name
                uiVista14Panel.Text = ""
                uiVista14Panel.Closed = True
                objTabViewOpened -= 1
                If Not objCurrentView14 Is Nothing Then
                    objCurrentView14.UnloadObjectView()
                End If

            Case uiVista15Panel.Name
                uiVista15Panel.Text = ""
                uiVista15Panel.Closed = True
                objTabViewOpened -= 1
                If Not objCurrentView15 Is Nothing Then
                    objCurrentView15.UnloadObjectView()
                End If

            Case uiVista16Panel.Name
                uiVista16Panel.Text = ""
                uiVista16Panel.Closed = True
                objTabViewOpened -= 1
                If Not objCurrentView16 Is Nothing Then
                    objCurrentView16.UnloadObjectView()
                End If

            Case uiVista17Panel.Name
                uiVista17Panel.Text = ""
                uiVista17Panel.Closed = True
                objTabViewOpened -= 1
                If Not objCurrentView17 Is Nothing Then
                    objCurrentView17.UnloadObjectView()
                End If

            Case uiVista18Panel.Name
                uiVista18Panel.Text = ""
                uiVista18Panel.Closed = True
                objTabViewOpened -= 1
                If Not objCurrentView18 Is Nothing Then
                    objCurrentView18.UnloadObjectView()
                End If

            Case uiVista19Panel.Name
                uiVista19Panel.Text = ""
                uiVista19Panel.Closed = True
                objTabViewOpened -= 1
                If Not objCurrentView19 Is Nothing Then
                    objCurrentView19.UnloadObjectView()
                End If

            ' Adding a panel slot means adding a case here, a matching block in Case Else, and a
            ' case in the SelectedPanelChanged handler, otherwise the new tab's view would never
            ' be unloaded or shown.
            Case uiVista20Panel.Name
                uiVista20Panel.Text = ""
                uiVista20Panel.Closed = True
                objTabViewOpened -= 1
                If Not objCurrentView20 Is Nothing Then
                    objCurrentView20.UnloadObjectView()
                End If


            ' Case Else is the close-all path: every one of the twenty-one panels is unloaded and
            ' closed whether or not it was open, and the count is forced to zero instead of being
            ' decremented, so with apriVistaDiDefault left True the base tab is reopened
            ' afterwards.
            Case Else
                ' In this path the base view is unloaded before its panel is closed, the reverse
                ' of the order used in the single-panel branches.
                If Not objCurrentView Is Nothing Then
                    objCurrentView.UnloadObjectView()
                End If

                uiVistaPanel.Text = ""
                uiVistaPanel.Closed = True

                'PANNELLO 1
                If Not objCurrentView1 Is Nothing Then
                    objCurrentView1.UnloadObjectView()
                End If
                uiVista1Panel.Text = ""
                uiVista1Panel.Closed = True

                'PANNELLO 2
                If Not objCurrentView2 Is Nothing Then
                    objCurrentView2.UnloadObjectView()
                End If
                uiVista2Panel.Text = ""
                uiVista2Panel.Closed = True

                'PANNELLO 3
                If Not objCurrentView3 Is Nothing Then
                    objCurrentView3.UnloadObjectView()
                End If
                uiVista3Panel.Text = ""
                uiVista3Panel.Closed = True

                'PANNELLO 4
                If Not objCurrentView4 Is Nothing Then
                    objCurrentView4.UnloadObjectView()
                End If
                uiVista4Panel.Text = ""
                uiVista4Panel.Closed = True

                'PANNELLO 5
                If Not objCurrentView5 Is Nothing Then
                    objCurrentView5.UnloadObjectView()
                End If
                uiVista5Panel.Text = ""
                uiVista5Panel.Closed = True
                ' The count is reset here and again after each later panel, so it is zero once the
                ' block finishes; only the last assignment decides the value the test below reads.
                objTabViewOpened = 0

                'PANNELLO 6
                If Not objCurrentView6 Is Nothing Then
                    objCurrentView6.UnloadObjectView()
                End If
                uiVista6Panel.Text = ""
                uiVista6Panel.Closed = True
                objTabViewOpened = 0

                'PANNELLO 7
                If Not objCurrentView7 Is Nothing Then
                    objCurrentView7.UnloadObjectView()
                End If
                uiVista7Panel.Text = ""
                uiVista7Panel.Closed = True
                objTabViewOpened = 0

                'PANNELLO 8
                If Not objCurrentView8 Is Nothing Then
                    objCurrentView8.UnloadObjectView()
                End If
                uiVista8Panel.Text = ""
                uiVista8Panel.Closed = True
                objTabViewOpened = 0

                'PANNELLO 9
                If Not objCurrentView9 Is Nothing Then
                    objCurrentView9.UnloadObjectView()
                End If
                uiVista9Panel.Text = ""
                uiVista9Panel.Closed = True
                objTabViewOpened = 0

                'PANNELLO 10
                If Not objCurrentView10 Is Nothing Then
                    objCurrentView10.UnloadObjectView()
                End If
                uiVista10Panel.Text = ""
                uiVista10Panel.Closed = True
                objTabViewOpened = 0

                'PANNELLO 11
                If Not objCurrentView11 Is Nothing Then
                    objCurrentView11.UnloadObjectView()
                End If
                uiVista11Panel.Text = ""
                uiVista11Panel.Closed = True
                objTabViewOpened = 0

                'PANNELLO 12
                If Not objCurrentView12 Is Nothing Then
                    objCurrentView12.UnloadObjectView()
                End If
                uiVista12Panel.Text = ""
                uiVista12Panel.Closed = True
                objTabViewOpened = 0

                'PANNELLO 13
                If Not objCurrentView13 Is Nothing Then
                    objCurrentView13.UnloadObjectView()
                End If
                uiVista13Panel.Text = ""
                uiVista13Panel.Closed = True
                objTabViewOpened = 0

                'PANNELLO 14
                If Not objCurrentView14 Is Nothing Then
                    objCurrentView14.UnloadObjectView()
                End If
                uiVista14Panel.Text = ""
                uiVista14Panel.Closed = True
                objTabViewOpened = 0

                'PANNELLO 15
                If Not objCurrentView15 Is Nothing Then
                    objCurrentView15.UnloadObjectView()
                End If
                uiVista15Panel.Text = ""
                uiVista15Panel.Closed = True
                objTabViewOpened = 0

                'PANNELLO 16
                If Not objCurrentView16 Is Nothing Then
                    objCurrentView16.UnloadObjectView()
                End If
                uiVista16Panel.Text = ""
                uiVista16Panel.Closed = True
                objTabViewOpened = 0

                'PANNELLO 17
                If Not objCurrentView17 Is Nothing Then
                    objCurrentView17.UnloadObjectView()
                End If
                uiVista17Panel.Text = ""
                uiVista17Panel.Closed = True
                objTabViewOpened = 0

                'PANNELLO 18
                If Not objCurrentView18 Is Nothing Then
                    objCurrentView18.UnloadObjectView()
                End If
                uiVista18Panel.Text = ""
                uiVista18Panel.Closed = True
                objTabViewOpened = 0

                'PANNELLO 19
                If Not objCurrentView19 Is Nothing Then
                    objCurrentView19.UnloadObjectView()
                End If
                uiVista19Panel.Text = ""
                uiVista19Panel.Closed = True
                objTabViewOpened = 0

                'PANNELLO 20
                If Not objCurrentView20 Is Nothing Then
                    objCurrentView20.UnloadObjectView()
                End If
                uiVista20Panel.Text = ""
                uiVista20Panel.Closed = True
                objTabViewOpened = 0

        End Select


        ' Worked example: if the count stands at 3 with uiVistaPanel, uiVista2Panel and
        ' uiVista5Panel open, closing uiVista2Panel leaves 2 and nothing is reopened; closing the
        ' other two, base tab included, brings it to 0, and uiVistaPanel is then selected and
        ' shown again at once.
        If apriVistaDiDefault = True AndAlso objTabViewOpened <= 0 Then

            If objCurrentView Is Nothing Then
                ' The base view is created only the first time it is needed, bound to
                ' uiVistaPanelContainer and the form's VisualStyleManager1; later calls reuse that
                ' same object even after it was unloaded above.
                objCurrentView = New CurrentView(Me.uiVistaPanelContainer, "DorvoRio.exe", Me.VisualStyleManager1)
            End If
            ' SE DEVE MOSTRARE SOLO UNA TABELLA
            'MOSTRO LA TABELLA CORRENTE
            Me.uiTabVistaPanel.SelectPanel(Me.uiVistaPanel, True)
            ' Closed is set back to False here because any path reaching this point may have
            ' closed uiVistaPanel above, and selecting the panel alone is followed by this
            ' explicit reopen.
            Me.uiVistaPanel.Closed = False
            ' objCurrentViewShow is set directly here, so the shown view matches the base tab as
            ' soon as this method returns, without depending on the SelectedPanelChanged handler.
            objCurrentViewShow = objCurrentView

            ' Bringing the selected panel to the front and giving it focus makes the reopened base
            ' tab the one in view.
            Me.uiTabVistaPanel.SelectedPanel.BringToFront()
            Me.uiTabVistaPanel.SelectedPanel.Select()
            selectedPanelName = uiTabVistaPanel.SelectedPanel.Name

        End If

        ' This runs on every path, so selectedPanelName reflects whatever tab the group now has
        ' selected, including one left selected when no default reopen took place; SelectedPanel
        ' must not be Nothing here, since its Name is read.
        selectedPanelName = uiTabVistaPanel.SelectedPanel.Name

        ' Raised after the name is stored, so handlers that read selectedPanelName see the new
        ' value.
        RaiseEvent VistaPanelSelectedPanelChanged(uiTabVistaPanel.SelectedPanel)


    End Sub

    ''' <summary>
    ''' Runs when the tab group's selected panel changes and points objCurrentViewShow at the view
    ''' paired with the newly selected tab.
    ''' </summary>
    Private Sub uiTabVistaPanel_SelectedPanelChanged(ByVal sender As Object, ByVal e As Janus.Windows.UI.Dock.PanelActionEventArgs) Handles uiTabVistaPanel.SelectedPanelChanged
        ' A panel outside the twenty-one known ones matches no case and leaves objCurrentViewShow
        ' unchanged, while a known slot whose view was never created sets it to Nothing, so code
        ' using objCurrentViewShow must allow for that.
        Select Case uiTabVistaPanel.SelectedPanel.Name
            Case uiVistaPanel.Name
                objCurrentViewShow = objCurrentView
            Case uiVista1Panel.Name
                objCurrentViewShow = objCurrentView1
            Case uiVista2Panel.Name
                objCurrentViewShow = objCurrentView2
            Case uiVista3Panel.Name
                objCurrentViewShow = objCurrentView3
            Case uiVista4Panel.Name
                objCurrentViewShow = objCurrentView4
            Case uiVista5Panel.Name
                objCurrentViewShow = objCurrentView5
            Case uiVista6Panel.Name
                objCurrentViewShow = objCurrentView6
            Case uiVista7Panel.Name
                objCurrentViewShow = objCurrentView7
            Case uiVista8Panel.Name
                objCurrentViewShow = objCurrentView8
            Case uiVista9Panel.Name
                objCurrentViewShow = objCurrentView9
            Case uiVista10Panel.Name
                objCurrentViewShow = objCurrentView10
            Case uiVista11Panel.Name
                objCurrentViewShow = objCurrentView11
            Case uiVista12Panel.Name
                objCurrentViewShow = objCurrentView12
            Case uiVista13Panel.Name
                objCurrentViewShow = objCurrentView13
            Case uiVista14Panel.Name
                objCurrentViewShow = objCurrentView14
            Case uiVista15Panel.Name
                objCurrentViewShow = objCurrentView15
            Case uiVista16Panel.Name
                objCurrentViewShow = objCurrentView16
            Case uiVista17Panel.Name
                objCurrentViewShow = objCurrentView17
            Case uiVista18Panel.Name
                objCurrentViewShow = objCurrentView18
            Case uiVista19Panel.Name
                objCurrentViewShow = objCurrentView19
            Case uiVista20Panel.Name
                objCurrentViewShow = objCurrentView20
        End Select

        ' The name is stored and the event raised in the same order as in scaricaTabViste, so
        ' listeners receive one notification shape for both closing and switching tabs.
        selectedPanelName = uiTabVistaPanel.SelectedPanel.Name
        RaiseEvent VistaPanelSelectedPanelChanged(uiTabVistaPanel.SelectedPanel)

    End Sub

#End Region

End Class
