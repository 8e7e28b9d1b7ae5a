' Fills the shop maintenance view: the two shop combos, the brand grid's check marks, the VAT
' table, the customer combo, the operator grid and the season grid and timeline, and copies the
' current shop's fields into the editors. In "SERVER" mode every shop and customer is offered;
' otherwise only the configured shop and the current shop's own customer are.
' VisualizzaDatiNegozio reads mNegozio and then runs the brand, customer, operator and season
' loaders, so mNegozio must be set before it is called. CaricaMarchiNegozio only ticks rows
' already in grdMarchi, so brands must first be bound by CaricaMarchiDaDesVar.
' AssociaMarchiANegozio goes the other way, sending the ticked brands to NGMng.
Imports Janus.Windows.GridEX
Imports Janus.Windows.TimeLine
Imports DorvoRio.Manager
Imports DorvoRio.Manager.NegoziManager
Imports DorvoRio.fendalia.common
Imports DorvoRio.Manager.ClientiManager
Imports Janus.Windows
Imports DorvoRio.Manager.CFGManager

Partial Public Class viewNegozi
    Inherits viewBase

    Private Sub CaricaNegozi()
        Dim lstNegozi As List(Of Negozio)
        ' ToUpper makes the mode test case-insensitive, so "server" and "Server" also load the
        ' full list.
        If CFGManager.Modalita.ToUpper = "SERVER" Then
            lstNegozi = NGMng.ListaNegozi(False, True)
        Else
            lstNegozi = New List(Of Negozio)
            lstNegozi.Add(NGMng.leggiNegozio(CFGManager.IDNegozio))
        End If


        ' Both combos are bound to the same list instance, so the replacement-shop combo offers
        ' exactly the same shops.
        Me.cmbIDNegozio.DataSource = lstNegozi
        Me.cmbIdNegozioInSostituzione.DataSource = lstNegozi

        ' The selection is set only when the list has at least one shop; with an empty list both
        ' combos stay unselected.
        If lstNegozi.Count > 0 Then
            If Not mNegozio Is Nothing Then
                Me.cmbIDNegozio.Value = mNegozio.IDNegozio
            Else
                Me.cmbIDNegozio.SelectedIndex = 0
            End If
        End If
        ' The replacement combo starts empty; VisualizzaDatiNegozio later sets it from
        ' SostituitoDa.
        Me.cmbIdNegozioInSostituzione.SelectedIndex = -1
        lstNegozi = Nothing
    End Sub

    Private Sub CaricaMarchiDaDesVar()
        ' The brand rows come from DVMng under the key "MAR" and are kept in lstDV.
        lstDV = DVMng.leggi("MAR", "")
        grdMarchi.DataSource = lstDV
    End Sub

    Private Sub caricaIva()
        TblIvaTableAdapter.Fill(IvaDataSet.tblIva)
    End Sub
    Private Sub CaricaStagioni()
        ' Both bounds start at Now, so MinDate can only move earlier and MaxDate only later. For
        ' example, when every season ended before today, MaxDate stays at Now and the current
        ' moment is always inside the visible range.
        Dim localStatSD, localStatED As DateTime

        localStatSD = Now
        localStatED = Now

        Try
            ' With mNegozio set to Nothing this call raises, and the error is only logged, leaving
            ' the grid and timeline unchanged.
            mNegozio.CaricaStagioni()

            Dim lst As List(Of Stagione) = mNegozio.Stagioni
            Me.grdStagioni.DataSource = lst
            Me.grdStagioni.Refresh()


            Dim itm As TimeLineItem
            Dim y As Integer = 0

            TimeLine1.Items.Clear()

            For Each S As Stagione In lst
                itm = New TimeLineItem()

                itm.StartTime = S.DataInizio

                If DateTime.Compare(localStatSD, S.DataInizio) > 0 Then
                    localStatSD = S.DataInizio
                End If

                ' An open-ended season gets a far-future end for its bar, but that end is not used
                ' for MaxDate, so the bar runs past the visible range.
                If Not S.DataFine.HasValue Then
                    itm.EndTime = New DateTime(2222, 12, 31)
                Else
                    itm.EndTime = S.DataFine
                    If S.DataFine > localStatED Then
                        localStatED = itm.EndTime
                    End If
                End If


                itm.Text = S.AnnoStagione

                ' Bar colours repeat every five seasons; the sixth season (y = 5) is green again,
                ' like the first.
                Select Case y Mod 5
                    Case 0
                        itm.ItemBarFomatStyle.BackColor = Color.Green
                    Case 1
                        itm.ItemBarFomatStyle.BackColor = Color.BlueViolet
                    Case 2
                        itm.ItemBarFomatStyle.BackColor = Color.Cyan
                    Case 3
                        itm.ItemBarFomatStyle.BackColor = Color.DarkRed
                    Case 4
                        itm.ItemBarFomatStyle.BackColor = Color.YellowGreen
                End Select

                Me.TimeLine1.Items.Add(itm)
                y += 1
            Next

            TimeLine1.MinDate = localStatSD
            TimeLine1.MaxDate = localStatED

            lst = Nothing
        Catch ex As Exception
            MyLog.SystemError("viewNegozi", "Errore in Carica Stagioni", ex)
        End Try
    End Sub
    Private Sub CaricaOperatori()

        Try
            Dim lstOp As List(Of Operatore) = NGMng.ListaOperatoriNegozio(mNegozio.IDNegozio)

            Me.grdOperatori.DataSource = lstOp
            lstOp = Nothing
        Catch ex As Exception
            MyLog.SystemError("viewNegozi", "Errore in CaricaOperatori", ex)
        End Try

    End Sub

    Sub CaricaMarchiNegozio()
        Dim lstM As List(Of Marchio)
        Try

            If mNegozio Is Nothing Then
                Exit Sub
            End If
            ' Ticks are cleared first so that brands of the previously shown shop don't stay
            ' checked.
            Me.grdMarchi.UnCheckAllRecords()

            lstM = NGMng.ListaMarchiNegozio(mNegozio.IDNegozio)
            If Not lstM Is Nothing Then

                For Each m As Marchio In lstM
                    ' Each brand is looked up by a linear scan of the grid rows that stops at its
                    ' first matching ID. A brand with no row in the grid is skipped without error.
                    Dim rowzz() As GridEXRow = Me.grdMarchi.GetDataRows()
                    Dim i As Integer = 0

                    While i < rowzz.Length
                        Dim row As GridEXRow = rowzz(i)

                        If m.ID = CInt(row.Cells("ID").Value) Then
                            row.CheckState = RowCheckState.Checked
                            Exit While
                        End If
                        i += 1
                    End While
                Next
            End If


        Catch ex As Exception
            MyLog.SystemError("viewNegozi", "Errore in CaricaClienti", ex)

        Finally
            lstM = Nothing
        End Try
    End Sub
    Private Sub AssociaMarchiANegozio(ByVal IDNegozio As String)
        Dim lstMarchi As New List(Of Marchio)

        Try
            For Each row As GridEXRow In Me.grdMarchi.GetRows()
                If row.CheckState = RowCheckState.Checked Then
                    ' Each ticked row becomes a Marchio built from its ID, Codice and Descrizione
                    ' cells.
                    lstMarchi.Add(New Marchio(CInt(row.Cells("ID").Value), CStr(row.Cells("Codice").Value), CStr(row.Cells("Descrizione").Value)))
                End If
            Next
            ' associaMarchi deletes the shop's brands and inserts the checked ones, so with no
            ' brand checked the shop keeps none.
            NGMng.associaMarchi(IDNegozio, lstMarchi)

        Catch ex As Exception
            MyLog.SystemError("viewNegozi", "Errore in AssociaMarchiANegozio", ex)
            ' After logging, the exception is raised again so the caller learns that saving the
            ' brands failed.
            Throw ex
        End Try
    End Sub

    Private Sub CaricaClienti()
        Dim lstClienti As New List(Of Cliente)
        Dim mGestCliente As New ClientiManager
        Dim objCliente As Cliente = Nothing

        Try
            ' The shop's Cliente value is turned into a string to read the customer. When mNegozio
            ' is Nothing, objCliente stays Nothing.
            If Not mNegozio Is Nothing Then objCliente = mGestCliente.leggiCliente(mNegozio.Cliente.ToString)

            If CFGManager.Modalita.ToUpper = "SERVER" Then
                lstClienti = mGestCliente.leggiClienti(TipoCliente.Cliente)
            Else
                lstClienti.Add(objCliente)
            End If


            Me.cmbIDCliente.DataSource = lstClienti

            ' The customer is preselected only when it was found.
            If Not objCliente Is Nothing Then
                Me.cmbIDCliente.Value = objCliente.IDCliente
            End If

        Catch ex As Exception
            MyLog.SystemError("viewNegozi", "Errore in CaricaClienti", ex)
            ' Unlike the other loaders, this one also shows the error message to the user.
            MsgBox(ex.Message)

        Finally
            lstClienti = Nothing
            objCliente = Nothing
            mGestCliente = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' mNegozio is used without a Nothing check, so it must be assigned before this runs.
    ''' </summary>
    Private Sub VisualizzaDatiNegozio()
        Me.edCodice.Text = mNegozio.IDNegozio
        Me.edDescrizione.Text = mNegozio.Descrizione
        Me.edCitta.Text = mNegozio.Citta
        Me.edCAP.Text = mNegozio.CAP
        Me.edIndirizzo.Text = mNegozio.Indirizzo
        Me.edProvincia.Text = mNegozio.Provincia
        Me.edPaese.Text = mNegozio.Paese
        Me.edTelefono.Text = mNegozio.Telefono
        Me.edFax.Text = mNegozio.Fax
        Me.edMail.Text = mNegozio.Mail
        Me.edReferente.Text = mNegozio.Referente
        Me.chkSyncCS.Checked = mNegozio.SyncCS
        Me.chkExportWeb.Checked = mNegozio.exportWeb
        Me.chkDisabilitato.Checked = mNegozio.disabilitato

        ' Missing optional dates are shown as empty text instead of a formatted value.
        If mNegozio.dataRicezioneDaServer IsNot Nothing Then
            Me.dtaRicezioneSync.Text = mNegozio.dataRicezioneDaServer.Value.ToString
        Else
            Me.dtaRicezioneSync.Text = ""
        End If

        If mNegozio.dataInvioaServer IsNot Nothing Then
            Me.dtaInvioSync.Text = mNegozio.dataInvioaServer.Value.ToString
        Else
            Me.dtaInvioSync.Text = ""
        End If

        Me.dtaSyncDradetix.Text = mNegozio.SyncDradetix.ToString
        Me.dtaSyncFCDradetix.Text = mNegozio.SyncFidelityDradetix.ToString

        ' If SostituitoDa cannot be set as the combo value, the combo falls back to having no
        ' selection.
        Try
            Me.cmbIdNegozioInSostituzione.Value = mNegozio.SostituitoDa
        Catch ex As Exception
            Me.cmbIdNegozioInSostituzione.SelectedIndex = -1
        End Try
        If mNegozio.SostituitoIl IsNot Nothing Then
            Me.txtSostituitoIl.Text = mNegozio.SostituitoIl.Value.ToString
        Else
            Me.txtSostituitoIl.Text = ""
        End If

        If mNegozio.DataStartUP IsNot Nothing Then
            Me.dtaStartUP.Text = mNegozio.DataStartUP.Value.ToString
        Else
            Me.dtaStartUP.Text = ""
        End If

        ' The Catch also covers a shop whose IVA is Nothing, leaving the VAT combo unselected.
        Try
            Me.cmbIva.Value = mNegozio.IVA.codice
        Catch ex As Exception
            Me.cmbIva.SelectedIndex = -1
        End Try

        ' The dependent lists are reloaded in this order: brands, customers, operators, then
        ' seasons.
        CaricaMarchiNegozio()
        CaricaClienti()

        CaricaOperatori()

        CaricaStagioni()
    End Sub

End Class
