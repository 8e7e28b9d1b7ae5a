Imports System.Data.Common
Imports DorvoRio.Manager
Imports DorvoRio.fendalia.common

Partial Public Class viewArticoli
    Inherits viewBase

#Region "Variabili"
#End Region

    Private Sub chkFiltraStagione_CheckedChanged(sender As Object, e As EventArgs) Handles chkFiltraStagione.CheckedChanged, chkStagioneTgCl.CheckedChanged
        ' Year and season stay editable while either box is checked.
        edAnnoStagione.Enabled = chkFiltraStagione.Checked Or chkStagioneTgCl.Checked
        cmbStagioneCorrente.Enabled = edAnnoStagione.Enabled

        ' Only the box the user just checked clears the other, so the two filters are never
        ' checked together.
        If CType(sender, Janus.Windows.EditControls.UICheckBox).Name = "chkStagioneTgCl" AndAlso chkStagioneTgCl.Checked Then
            chkFiltraStagione.Checked = False
        End If

        If CType(sender, Janus.Windows.EditControls.UICheckBox).Name = "chkFiltraStagione" AndAlso chkFiltraStagione.Checked Then
            chkStagioneTgCl.Checked = False
        End If

        filtraStagione()
    End Sub
    Private Sub filtraStagione()
        ' Nothing is filtered before init is set or while seasons are disabled in the
        ' configuration.
        If init AndAlso CFGManager.DisabilitaStagione = False Then
            VisualizzaDati(Nothing, Nothing)

            Try
                If chkFiltraStagione.CheckState = CheckState.Checked Then
                    Dim stagioneFilter As String
                    ' "CC" is compared case-insensitively and always filters "CCC", whatever the
                    ' year.
                    If cmbStagioneCorrente.SelectedValue.ToString.ToUpper = "CC" Then
                        stagioneFilter = "CCC"
                    Else
                        ' The filter is the last two digits of the year plus the first letter of
                        ' the season value. For example, 2024 with "PE" gives "24P", matched as
                        ' BeginsWith on Collezione.
                        stagioneFilter = edAnnoStagione.Value.ToString.Substring(2, 2) & cmbStagioneCorrente.SelectedValue.ToString.Substring(0, 1)
                    End If

                    ' The filter row is switched to apply on each value change so SetValue filters
                    ' at once. It is set back to OnExit afterwards so typing by hand still applies
                    ' only on leaving the cell.
                    grdArticoli.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
                    grdArticoli.FilterRow.Cells("Collezione").Column.FilterRowComparison = Janus.Windows.GridEX.ConditionOperator.BeginsWith
                    ' The grid's current row is moved to the filter row so that SetValue writes
                    ' the filter cell and not a data row.
                    grdArticoli.Row = grdArticoli.FilterRow.Position
                    grdArticoli.SetValue("Collezione", stagioneFilter)

                    grdArticoli.UpdateData()
                    grdArticoli.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.OnExit

                    lblNrArticoli.Text = "(" & grdArticoli.GetDataRows.Length & " articoli)"
                Else
                    grdArticoli.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
                    grdArticoli.Row = grdArticoli.FilterRow.Position
                    grdArticoli.SetValue("Collezione", Nothing)
                    grdArticoli.UpdateData()
                    grdArticoli.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.OnExit
                End If

                grdArticoli.Refresh()
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub edAnnoStagione_ValueChanged(sender As Object, e As EventArgs) Handles edAnnoStagione.ValueChanged
        If init Then
            filtraStagione()
        End If
    End Sub

    Private Sub cmbStagioneCorrente_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbStagioneCorrente.SelectedValueChanged
        If init Then
            filtraStagione()
        End If
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click

    End Sub

    ''' <summary>
    ''' Opens the sketch shown, with the program the system associates with its file type.
    ''' </summary>
    Private Sub PictureBox1_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox1.DoubleClick
        If PictureBox1.ImageLocation IsNot Nothing Then Process.Start(PictureBox1.ImageLocation)
    End Sub

    ''' <summary>
    ''' Shows the sketch of the selected article, the file PathFileFigurini + article code +
    ''' EstensioneFileFigurini as in the reports, or nothing when it does not exist.
    ''' </summary>
    Private Sub grdArticoli_SelectionChanged(sender As Object, e As EventArgs) Handles grdArticoli.SelectionChanged
        Dim fileFigurino As String = ""
        If grdArticoli.GetRow IsNot Nothing AndAlso grdArticoli.GetRow.RowType = Janus.Windows.GridEX.RowType.Record Then
            fileFigurino = CFGManager.PathFileFigurini & CStr(grdArticoli.GetValue("Articolo")) & CFGManager.EstensioneFileFigurini
        End If
        PictureBox1.ImageLocation = If(IO.File.Exists(fileFigurino), fileFigurino, Nothing)
    End Sub

    Private Sub grdArticoli_FilterApplied(sender As Object, e As EventArgs) Handles grdArticoli.FilterApplied
        lblNrArticoli.Text = "(" & grdArticoli.GetDataRows.Length & " articoli)"
    End Sub

    Private Sub grdArticoli_RowDoubleClick(sender As Object, e As Janus.Windows.GridEX.RowActionEventArgs) Handles grdArticoli.RowDoubleClick
        cmdViewMain_CommandClick(sender, New Janus.Windows.UI.CommandBars.CommandEventArgs(Modifica))
    End Sub

    Private Sub UiButton1_Click(sender As Object, e As EventArgs) Handles UiButton1.Click
        cmdViewMain_CommandClick(sender, New Janus.Windows.UI.CommandBars.CommandEventArgs(cmdEsporta))
    End Sub

    Private Sub btnEsci_Click(sender As Object, e As EventArgs) Handles btnEsci.Click
        frmDorvoRio.objCurrentView.UnloadObjectView()
    End Sub

    ''' <summary>
    ''' The list shows the articles in the state chosen; like the season filter, it is reloaded
    ''' only once the view is set up.
    ''' </summary>
    Private Sub optArt_CheckedChanged(sender As Object, e As EventArgs) Handles optArtAttivi.CheckedChanged, optArtDisabilitati.CheckedChanged, optArtEliminati.CheckedChanged
        If Not CType(sender, Janus.Windows.EditControls.UIRadioButton).Checked Then Exit Sub
        If optArtAttivi.Checked Then
            mStatoArticolo = Manager.ArticoliManager.Articolo.StatoArticolo.Visibile
        ElseIf optArtDisabilitati.Checked Then
            mStatoArticolo = Manager.ArticoliManager.Articolo.StatoArticolo.Invisibile
        Else
            mStatoArticolo = Manager.ArticoliManager.Articolo.StatoArticolo.Eliminato
        End If
        If init Then VisualizzaDati(Nothing, Nothing)
    End Sub

    Private Sub chkConAnomalie_CheckedChanged(sender As Object, e As EventArgs) Handles chkConAnomalie.CheckedChanged
        If init Then VisualizzaDati(Nothing, Nothing)
    End Sub

    Private Sub cmdViewMain_CommandClick(sender As Object, e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewMain.CommandClick

    End Sub

    Private Sub StampaModifichePrezziPerNegozio()
        Try
            Dim dvm As New fendalia.common.DesvarManager
            Dim np As New Manager.NegoziManager
            Dim strLastData As fendalia.common.DesvarManager.DesVar = dvm.leggi("StampaEtic", "UltimoControllo").FirstOrDefault
            Dim am As New Manager.ArticoliManager(ArticoliManager.TipoGestione.Negozi)
            Dim dr As DbDataReader = Nothing

            Dim cmd As DbCommand = MyCastDB.NuovoCommand(" SELECT M.IDArticolo, A.Descrizione, NuovoPrezzo FROM ModifichePrezzi as M " &
                                                         " LEFT JOIN articolo as A on M.IDArticolo=A.IDArticolo  " &
                                                         " INNER JOIN Giacenza as G on M.IDArticolo=G.IDArticolo AND M.IDNegozio = G.IDNegozio " &
                                                         " WHERE M.IDNegozio=@IDNegozio AND M.DataMod>@UltimaData and M.UltimoPrezzo<>M.NuovoPrezzo AND M.Attivo = 1 AND G.GiacenzaTotale>0 ", SQLDatabase.getDefaultOpenConnection)

            cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 50))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@UltimaData", MyCastDB.tipiDati.Data, 50))
            cmd.Parameters("@UltimaData").Value = CDate(strLastData.Descrizione)

            ' One command is reused for all stores, and only the store parameter changes.
            For Each Negozio As Manager.NegoziManager.Negozio In np.ListaNegozi(False, False)
                cmd.Parameters("@IDNegozio").Value = Negozio.ma
                dr = cmd.ExecuteReader

                Dim ListArt As New List(Of Manager.ArticoliManager.EtichettaArticolo)

                While dr.Read
                    ' Each change gives one label.
                    ListArt.Add(New ArticoliManager.EtichettaArticolo(dr.GetString(dr.GetOrdinal("IDArticolo")),
                                                                      dr.GetDecimal(dr.GetOrdinal("NuovoPrezzo")),
                                                                      1,
                                                                      dr.GetString(dr.GetOrdinal("Descrizione"))
                                                                    )
                    )
                End While
                ' The reader must be closed before the same command runs again for the next store.
                dr.Close()

                If ListArt.Count > 0 Then
                    Dim frmprint As frmConfermaStampaEtichette = New frmConfermaStampaEtichette("Etichette per negozio: " & Negozio.Descrizione, ListArt)
                    If frmprint.ShowDialog = Windows.Forms.DialogResult.OK Then
                        ListArt = frmprint.EtichetteSelezionate
                        If frmMsgBox.MostraMessaggio("Si vuole stampare le " & ListArt.Count.ToString & " etichette per il negozio " & Negozio.Descrizione & " ?",
                                         frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si, Nothing, Nothing) Then

                            Dim desvar As fendalia.common.DesvarManager.DesVar = dvm.leggi("StampaEtic", Negozio.ma).FirstOrDefault
                            am.StampaEtichetta(ListArt, Negozio.ma, False, desvar.Descrizione)

                            ' This marks every price change of the store as printed, not only the
                            ' labels the user kept, and it stamps DataMod with the server time.
                            Dim cmdAgg As DbCommand = MyCastDB.NuovoCommand("Update ModifichePrezzi SET UltimoPrezzo=NuovoPrezzo, DataMod=getdate() WHERE IDNegozio=@IDNegozio ", SQLDatabase.getDefaultOpenConnection)
                            cmdAgg.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 50))
                            cmdAgg.Parameters("@IDNegozio").Value = Negozio.ma
                            cmdAgg.ExecuteNonQuery()
                        End If
                    Else
                        ' Nothing is updated on cancel, so these changes are selected again next
                        ' time, as long as the check date is not moved past them.
                        MyLog.SystemInfo("viewArticoli", "Annullata la stampa di " & ListArt.Count.ToString & " etichette per il negozio " & Negozio.ma, Nothing)
                    End If
                End If
            Next
            ' This is asked once after all stores. A new date excludes, on later runs, every
            ' change dated before it, including changes for stores that were skipped.
            If frmMsgBox.MostraMessaggio("Si vuole aggiornare la data di ultimo controllo prezzi?",
                     frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si, Nothing, Nothing) Then

                ' The date is written in a fixed format that CDate reads back when the next check
                ' starts.
                dvm.nuovo(New fendalia.common.DesvarManager.DesVar(strLastData.Chiave, strLastData.Codice, Now.ToString("yyyy-MM-dd HH:mm:ss"), "0", ""))
            End If
        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore nella stampa delle etichette per negozio/prezzi." & vbCr & ex.Message,
                         frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            MyLog.SystemError("viewArticoli", "Errore nella stampa delle etichette per negozio/prezzi", ex)
        End Try
    End Sub

End Class
