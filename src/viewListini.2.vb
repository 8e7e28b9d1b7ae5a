Imports DorvoRio.Manager
Imports Janus.Windows.GridEX

Partial Public Class viewListini
    Inherits DorvoRio.viewBase

#Region "Supporto"

    Private Sub aggiungiArticoli()
        Try
            If ListinoDBindingSource.DataSource IsNot Nothing AndAlso listinosel IsNot Nothing Then
                Cursor.Current = Cursors.WaitCursor
                ' With nothing checked this is a silent no-op, with no message.
                If grdArticoli.GetCheckedRows.Length > 0 Then
                    ' Paired with ResumeBinding below, so the grid does not redraw while rows are
                    ' being built.
                    grdListino.SuspendBinding()

                    'Accodo i nuovi articoli
                    Dim imp As New List(Of ctxLST_Articolo)
                    ' Carico gli elementi selezionati nella lista
                    For Each r As janus.Windows.GridEX.GridEXRow In grdArticoli.GetCheckedRows
                        ' The checked grid rows must be bound to ctxLST_Articolo items. Any other
                        ' row type makes this conversion throw.
                        imp.Add(r.DataRow)
                    Next
                    ' Tra gli elementi da importare, ne scelgo solo quelli che nella lista non ci sono
                    Dim NewArti As New List(Of ctxLST_Articolo)
                    ' Keeps only checked articles whose IDArticolo has no row in the selected list
                    ' yet. The join yields the same objects taken from imp, which is what lets
                    ' Except remove them.
                    NewArti = (From a As ctxLST_Articolo In imp).Except(From a In imp
                                 Join r In listinosel.righe On a.IDArticolo Equals r.idArticolo
                                 Select a).ToList

                    'Importo solo quelli che non sono già in lista
                    Dim r1 As List(Of ListinoArticoloManager.rigaListino) = (From i In NewArti Select New ListinoArticoloManager.rigaListino(listinosel.IDLIST,
                                                                                                                          i.IDArticolo, i.Articolo,
                                                                                                                          i.Prezzo,
                                                                                                                          If(chkUsaPrezzoDiAnagrafica.Checked = True, i.Prezzo, 0), 0, 0, 1, 999999, 0, listinosel.IDLIST,
                                                                                                                          i.Descrizione, i.Stato, i.Taglia, i.Colore, i.Anno, i.Stagione, i.Continuativo, i.Marchio, i.Fascia, i.Reparto, i.Gruppo, i.Famiglia, i.Fornitore,
                                                                                                                          "PZ", 1, 0, "", 0, 0,
                                                                                                                          If(chkUsaPrezzoDiAnagrafica.Checked = True, i.Prezzo, 0)
                                                                                                                          )).ToList
                    ' New rows carry the article price in the two price positions only when the
                    ' master-data price box is checked; otherwise those positions are 0.
                    listinosel.righe.AddRange(r1)
                    ' List(Of T) raises no change notifications, so the grid is unbound and
                    ' rebound to show the added rows.
                    grdListino.DataSource = Nothing
                    ListinoDBindingSource.DataSource = listinosel.righe
                    grdListino.DataSource = ListinoDBindingSource
                    grdListino.ResumeBinding()
                    grdListino.Refresh()
                    grdArticoli.UnCheckAllRecords()
                End If
            Else
                frmMsgBox.MostraMessaggio("Selezionare/creare un listino prima di inserire articoli.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        Finally
            ' Runs on every exit, including Exit Sub and exceptions, so the wait cursor never
            ' stays on.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub ColoraGriglia()
        Try
            ' The match is on the text of the enum member name, so Stato must hold that name. Each
            ' call adds another condition.
            Dim fcColor As New GridEXFormatCondition(grdListino.RootTable.Columns("Stato"), ConditionOperator.Contains, Stato_ListinoArticolo.INT_DOPPIO.ToString)
            fcColor.FormatStyle.ForeColor = Color.Blue
            grdListino.RootTable.FormatConditions.Add(fcColor)
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("viewListini", "Errore in ColoraStatoGriglia", ex)
        End Try
    End Sub

#End Region

    Private Sub btnCancella_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancella.Click
        cancellaRighe()
    End Sub

    Private Sub btnVisualizza_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVisualizza.Click
        Dim righeRA As New List(Of String)

        Try
            ' CLng throws on empty or non-numeric text, which ends up logged below.
            caricaListino(CLng(edCodice.Text), listinosel Is Nothing, False, Nothing, Nothing, Nothing)
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("viewListini", "Errore nella lettura di dati del listino", ex)
        End Try
    End Sub

    Private Sub uiCommandBar_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles uiCommandBar.CommandClick

    End Sub
End Class
