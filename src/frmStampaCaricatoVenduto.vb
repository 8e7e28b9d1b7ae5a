' Collects the options for a loaded-versus-sold report and passes them to the reports view. On
' load it fills the season and sort combos, loads the shop grid, and sets a default report type
' and cutoff date. The OK button turns the checked option button into TipoStampa. AvviaStampa then
' checks that a season and at least one shop are selected, picks the report name, and builds a
' semicolon-separated parameter string. Finally it loads the reports view and closes the form.
Imports DorvoRio.Manager

Public Class frmStampaCaricatoVenduto
    Private mIDNegozi As List(Of String) = Nothing
    ''' <summary>
    ''' Holds the Name of one of the three option buttons, and AvviaStampa matches it against those
    ''' names to choose the report.
    ''' </summary>
    Private TipoStampa As String
    Private Sub CaricaNegozi()

        Dim objNegozi As New Manager.NegoziManager
        Try

            Dim objlistaneg As List(Of Manager.NegoziManager.Negozio)
            ' The mode check ignores case because of ToUpper, and any value other than SERVER
            ' loads only the configured shop.
            If Manager.CFGManager.Modalita.ToUpper = "SERVER" Then
                objlistaneg = objNegozi.ListaNegozi
            Else
                '(coinvolto il solo negozio in uso)
                objlistaneg = New List(Of NegoziManager.Negozio)
                objlistaneg.Add(objNegozi.leggiNegozio(Manager.CFGManager.IDNegozio))
            End If
            Me.grdNegozi.DataSource = objlistaneg
            ' Preselection runs only when the grid has rows, so an empty shop list skips the
            ' lookup of the Negozio column.
            If Me.grdNegozi.GetRows.Length > 0 Then
                objNegozi.ImpostaSelezionatiSuGriglia(Me.grdNegozi, Me.grdNegozi.CurrentTable.Columns("Negozio").Index)
            End If
            objlistaneg = Nothing
            objNegozi = Nothing
        Catch ex As Exception
            frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        End Try
    End Sub
    Private Sub frmStampaCaricatoVenduto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Owner = frmDorvoRio
        Call frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        Me.CenterToParent()
        Call CaricaStagioni()
        Call CaricaNegozi()
        ' This default is the article report, which is also the fallback in AvviaStampa's Case
        ' Else.
        Me.TipoStampa = optStampaArticolo.Name

        ' Now includes the time of day, but only the short date string reaches the report, and
        ' only when the picker is checked.
        Me.dtaFinoAData.Value = Now
        Me.edAnnoStagione.Text = frmDorvoRio.annostagioneCorrente
    End Sub

    Private Sub CaricaStagioni()

        Dim objDes As New fendalia.common.DesvarManager
        Dim colStagioni As List(Of fendalia.common.DesvarManager.DesVar)
        Try
            Dim cItem As fendalia.common.DesvarManager.DesVar

            ' Each season item shows its Descrizione and uses its Codice as the value.
            colStagioni = objDes.leggi("STAGIONECOMM", "")


            Me.cmbStagioneCorrente.Items.Clear()
            Me.cmbStagioneCorrente.DisplayMember = "Descrizione"
            Me.cmbStagioneCorrente.ValueMember = "Codice"

            For Each cItem In colStagioni
                Me.cmbStagioneCorrente.Items.Add(cItem)
            Next
            Me.cmbOrdinaPer.Items.Clear()

            Me.cmbOrdinaPer.Items.Add("Carico", "Disponibilita")
            Me.cmbOrdinaPer.Items.Add("Venduto", "Venduto")
            Me.cmbOrdinaPer.Items.Add("Percentuale", "Percentuale")
            ' Selecting the first entry keeps SelectedValue set, because AvviaStampa calls
            ' ToString on it without a null check.
            Me.cmbOrdinaPer.SelectedItem = Me.cmbOrdinaPer.Items(0)


            If frmDorvoRio.VerificaStagioneImpostata(Manager.CFGManager.StagioneCorrente) = True Then
                ' The season code is the first two characters of the configured current season, so
                ' it matches only Codice values of that length.
                Me.cmbStagioneCorrente.SelectedValue = Manager.CFGManager.StagioneCorrente.Substring(0, 2)
                Me.cmbStagioneCorrente.SelectedItem.Value = Manager.CFGManager.StagioneCorrente.Substring(0, 2)
            End If
        Catch ex As Exception
            ' A failure while loading turns the combo yellow and shows no message, and AvviaStampa
            ' will later refuse to print if no season is selected.
            Me.cmbStagioneCorrente.BackColor = Color.Yellow

        Finally
            colStagioni = Nothing
            objDes = Nothing
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' If no option is checked, TipoStampa keeps its earlier value, which is either the load
        ' default or the choice from the last click.
        If optStampaViaggio.Checked = True Then

            TipoStampa = "optStampaViaggio"
        ElseIf optStampaArticolo.Checked = True Then

            TipoStampa = "optStampaArticolo"

        ElseIf optStampaTagliaColore.Checked = True Then

            TipoStampa = "optStampaTagliaColore"

        End If

        Me.AvviaStampa()

    End Sub

    Private Function RitornaListaNegozi() As List(Of String)

        Dim lista As New List(Of String)
        Dim row As Janus.Windows.GridEX.GridEXRow
        For Each row In Me.grdNegozi.GetCheckedRows
            ' The shop ID comes from the second cell (index 1) of each checked row.
            lista.Add(row.Cells(1).Value.ToString)
        Next
        Return lista
    End Function

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.Close()
    End Sub

    Private Sub AvviaStampa()
        Dim tmp As String = Nothing
        ' Lets pending UI messages be processed before validation and the report launch.
        Application.DoEvents()

        If Me.cmbStagioneCorrente.SelectedItem Is Nothing Then
            frmMsgBox.MostraMessaggio("Selezionare prima una stagione", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Exit Sub
        End If

        Dim listanegozi As List(Of String) = Me.RitornaListaNegozi()
        If listanegozi.Count > 0 Then
            Dim reportName As String

            Select Case TipoStampa
                Case Me.optStampaViaggio.Name
                    reportName = "PLVendutoFascia"

                Case Me.optStampaArticolo.Name
                    reportName = "PLVendutoArticolo"

                Case Me.optStampaTagliaColore.Name
                    reportName = "PLVendutoTaglia"

                Case Else
                    reportName = "PLVendutoArticolo"
                    ' Even after this warning, the article report is still produced.
                    frmMsgBox.MostraMessaggio("Errore nella selezione della stampa", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            End Select


            ' An empty string tells the report there is no cutoff date.
            If dtaFinoAData.Checked Then
                tmp = dtaFinoAData.Value.ToShortDateString
            Else
                tmp = ""
            End If


            ' The two branches differ only in the trailing DESC. For example, year 15, season AB
            ' and sort Venduto give "15;AB;Venduto;DESC" or "15;AB;Venduto;".
            If Me.optDescrescente.Checked Then
                frmDorvoRio.objCurrentView.LoadObjectView("DorvoRio.viewReports")
                CType(frmDorvoRio.objCurrentView.myView, viewReports).avvia(reportName, listanegozi, "", tmp, _
                                                                                Me.edAnnoStagione.Text + ";" + Me.cmbStagioneCorrente.SelectedItem.Value.ToString + ";" + Me.cmbOrdinaPer.SelectedValue.ToString + ";" + "DESC", 0, "", False, False, False, False, False, False)
            Else
                frmDorvoRio.objCurrentView.LoadObjectView("DorvoRio.viewReports")
                CType(frmDorvoRio.objCurrentView.myView, viewReports).avvia(reportName, listanegozi, "", tmp, _
                                                                                Me.edAnnoStagione.Text + ";" + Me.cmbStagioneCorrente.SelectedItem.Value.ToString + ";" + Me.cmbOrdinaPer.SelectedValue.ToString + ";", 0, "", False, False, False, False, False, False)

            End If


            ' The form closes only after a report is launched, and a validation failure leaves it
            ' open for correction.
            Me.Close()

        Else
            frmMsgBox.MostraMessaggio("Selezionare prima almeno un negozio", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        End If
    End Sub


End Class
