' Handles the commands of the price-list view. A list is picked, created, duplicated or deleted
' through the command manager; caricaListino loads it into listinosel, and its righe list is what
' ListinoDBindingSource feeds to grdListino. Articles checked in grdArticoli become new rows of
' that list, and checked list rows can be changed or copied with the values of the 'Imposta Nuovi
' Valori' fields. Those rows stay in memory until Salva sends the new or modified ones to lstMng.
' Whenever righe changes, the grid is rebound so that it shows the current contents. A list must
' be selected before rows can be added.
Imports DorvoRio.Manager
Imports Janus.Windows.GridEX

Partial Public Class viewListini
    Inherits DorvoRio.viewBase

#Region "Supporto"

    ''' <summary>
    ''' Turns the articles checked in grdArticoli into rows of the selected list. An article that is
    ''' already in the list is skipped, so clicking twice adds nothing new.
    ''' </summary>
    Private Sub aggiungiArticoli()
        ' Records whether grdListino's binding was suspended, so the Catch resumes it only in that
        ' case.
        Dim bindingSospeso As Boolean = False
        Try
            ' Precondition: a list must be bound and selected; otherwise the user gets a message
            ' and nothing changes.
            If ListinoDBindingSource.DataSource IsNot Nothing AndAlso listinosel IsNot Nothing Then
                Cursor.Current = Cursors.WaitCursor
                ' With no checked article, nothing happens apart from the cursor being reset in
                ' Finally.
                If grdArticoli.GetCheckedRows.Length > 0 Then
                    grdListino.SuspendBinding()
                    bindingSospeso = True

                    'Accodo i nuovi articoli
                    Dim imp As New List(Of ctxLST_Articolo)
                    ' Carico gli elementi selezionati nella lista
                    For Each r As janus.Windows.GridEX.GridEXRow In grdArticoli.GetCheckedRows
                        imp.Add(r.DataRow)
                    Next
                    ' Tra gli elementi da importare, ne scelgo solo quelli che nella lista non ci sono
                    Dim NewArti As New List(Of ctxLST_Articolo)
                    ' Removes every checked article whose IDArticolo matches a row already in
                    ' listinosel.righe. For example, if A, B and C are checked and B is already in
                    ' the list, NewArti holds A and C. Except also yields each element only once.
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
                    ' The argument order matches the one in btnInserisci_Click. Read that way,
                    ' each new row gets the quantity band 1 to 999999, zero discount and
                    ' deduction, and unit "PZ". Its price and original price equal the article's
                    ' price only when chkUsaPrezzoDiAnagrafica is checked; otherwise both are 0.
                    listinosel.righe.AddRange(r1)
                    ' Clearing and resetting DataSource makes the grid read righe again. A List(Of
                    ' T) raises no change notifications, so without this the added rows would not
                    ' appear.
                    grdListino.DataSource = Nothing
                    ListinoDBindingSource.DataSource = listinosel.righe
                    grdListino.DataSource = ListinoDBindingSource
                    grdListino.ResumeBinding()
                    ' The flag is cleared as soon as binding resumes, so a later exception does
                    ' not resume it a second time.
                    bindingSospeso = False
                    grdListino.Refresh()
                    ' Unchecks the articles so the next selection starts from an empty set.
                    grdArticoli.UnCheckAllRecords()
                End If
            Else
                frmMsgBox.MostraMessaggio("Selezionare/creare un listino prima di inserire articoli.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                Exit Sub
            End If
        Catch ex As Exception
            ' Errors are only logged; the user sees no message, and rows already added to righe
            ' stay there.
            fendalia.common.MyLog.SystemError("viewListini", "Errore in aggiungiArticoli", ex)
            If bindingSospeso Then grdListino.ResumeBinding()
            Exit Sub
        Finally
            ' Finally also runs on the Exit Sub paths above, so the wait cursor is always
            ' restored.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub ColoraGriglia()
        Try
            ' Colours blue the rows whose Stato text contains the name of the INT_DOPPIO member.
            ' Each call adds one more condition to the collection.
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
            ' An empty or non-numeric code makes CLng throw; the error is only logged and the grid
            ' stays as it was.
            caricaListino(CLng(edCodice.Text), listinosel Is Nothing, False, Nothing, Nothing, Nothing)
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("viewListini", "Errore nella lettura di dati del listino", ex)
        End Try
    End Sub

    Private Sub uiCommandBar_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles uiCommandBar.CommandClick

    End Sub

    ''' <summary>
    ''' The bar's commands, through the command manager (the bar's own event, raised for the same
    ''' click, stays empty): the list picked or made in dlgSelezionaListino, saved, duplicated
    ''' through dlgDuplicaListino, deleted, exported, or the view left.
    ''' </summary>
    Private Sub uiCommandManager_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles uiCommandManager.CommandClick
        Select Case e.Command.Key
            Case "cmdSeleziona", "cmdNuovo"
                ' The select dialog serves both commands; with cmdNuovo it opens at code 0 in
                ' creation mode.
                Dim nuovo As Boolean = e.Command.Key = "cmdNuovo"
                Dim dlg As New dlgSelezionaListino(If(listinosel Is Nothing OrElse nuovo, 0, listinosel.IDLIST), nuovo)
                If dlg.ShowDialog() = DialogResult.OK Then
                    edListino.Text = dlg.Nome
                    caricaListino(dlg.IDListT, lstMng Is Nothing, nuovo, dlg.DaData, dlg.AData, dlg.IDNegozio)
                End If
            Case "cmdSalva"
                If listinosel Is Nothing Then Exit Sub
                ' Only rows flagged as new or modified are sent, with an empty second list. A
                ' return of Nothing from salva means the save failed.
                Dim righe As List(Of ListinoArticoloManager.rigaListino) = listinosel.righe.FindAll(Function(riga) riga.nuovo OrElse riga.modificato)
                If lstMng.salva(righe, New List(Of ListinoArticoloManager.rigaListino), listinosel.IDLIST, edListino.Text, ccDaDataT.Value, ccADataT.Value, edNote.Text, listinosel.IDNegozio) Is Nothing Then
                    frmMsgBox.MostraMessaggio("Errore nel salvataggio del listino.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                Else
                    ' After a successful save the list is read again, so the grid shows what was
                    ' stored.
                    caricaListino(listinosel.IDLIST, False, False, Nothing, Nothing, Nothing)
                End If
            Case "cmdDuplica"
                If listinosel Is Nothing Then Exit Sub
                ' The duplication dialog starts from the current list's validity dates.
                Dim dlg As New dlgDuplicaListino(listinosel.daData, listinosel.aData)
                If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
                ' Without the 'new' option, the copy keeps the source list's code and name.
                Dim codice As Long = listinosel.IDLIST
                Dim nome As String = listinosel.nome
                ' a new list: its code, name and shop asked as for Nuovo
                If dlg.nuovo Then
                    Dim dlgNuovo As New dlgSelezionaListino(0, True)
                    If dlgNuovo.ShowDialog() <> DialogResult.OK Then Exit Sub
                    codice = dlgNuovo.IDListT
                    nome = dlgNuovo.Nome
                End If
                ' Passes the source code, the target code, the old and new dates, and the price
                ' values from the dialog. A Nothing result leaves the view unchanged.
                Dim copia As ListinoArticoloManager.listino = lstMng.duplica(listinosel.IDLIST, codice, listinosel.daData, listinosel.aData, dlg.daData, dlg.aData,
                                                                           dlg.prezzo, dlg.maggiorazione, dlg.sconto, dlg.deduzione, dlg.daQta, dlg.aQta, dlg.omaggi, nome)
                If copia Is Nothing Then Exit Sub
                ' The dialog's dates are set on the copy and in the date fields before it becomes
                ' the selected list.
                copia.daData = dlg.daData
                copia.aData = dlg.aData
                listinosel = copia
                edListino.Text = copia.nome
                ccDaDataT.Value = copia.daData
                ccADataT.Value = copia.aData
                grdListino.DataSource = Nothing
                ListinoDBindingSource.DataSource = listinosel.righe
                grdListino.DataSource = ListinoDBindingSource
            Case "cmdCancella"
                ' The confirmation defaults to No. Refusing it, or having no list selected, ends
                ' the command.
                If listinosel Is Nothing OrElse Not frmMsgBox.MostraMessaggio("Cancello il listino " & listinosel.IDLIST & "?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then Exit Sub
                Dim esito As String = lstMng.cancella(listinosel.IDLIST)
                ' cancella returns "OK" on success; any other string is the error text shown to
                ' the user.
                If esito <> "OK" Then
                    frmMsgBox.MostraMessaggio("Errore nella cancellazione del listino: " & esito, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                    Exit Sub
                End If
                ' Clears the selection and binds an empty source, so the grid empties and Salva or
                ' Duplica do nothing until a new list is chosen.
                listinosel = Nothing
                edListino.Text = ""
                grdListino.DataSource = Nothing
                ListinoDBindingSource.DataSource = Nothing
                grdListino.DataSource = ListinoDBindingSource
            Case "cmdEsporta"
                If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                    ' FileMode.Create overwrites an existing file of the same name.
                    Using fs As New System.IO.FileStream(SaveFileDialog1.FileName, System.IO.FileMode.Create)
                        GridEXExporter1.Export(fs)
                    End Using
                End If
            Case "cmdEsci"
                frmDorvoRio.objCurrentView.UnloadObjectView()
        End Select
    End Sub

    Private Sub btnAggiungiArticoli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAggiungiArticoli.Click
        aggiungiArticoli()
    End Sub

    ''' <summary>
    ''' A price and a markup exclude each other (duplica applies the markup only with no price): a
    ''' value in one zeroes the other.
    ''' </summary>
    Private Sub edPrezzo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edPrezzo.ValueChanged
        ' Zeroing the other field raises its ValueChanged. That handler does nothing on 0, so the
        ' two handlers cannot loop.
        If CDec(edPrezzo.Value) <> 0 Then edMaggiorazione.Value = 0
    End Sub

    Private Sub edMaggiorazione_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edMaggiorazione.ValueChanged
        If CDec(edMaggiorazione.Value) <> 0 Then edPrezzo.Value = 0
    End Sub

    ''' <summary>
    ''' 'Aggiorna': the values of 'Imposta Nuovi Valori' on the checked rows of the list.
    ''' </summary>
    Private Sub btnAggiorna_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAggiorna.Click
        For Each r As GridEXRow In grdListino.GetCheckedRows
            ' impostaValori changes the bound row objects in place; Refresh then redraws them.
            impostaValori(CType(r.DataRow, ListinoArticoloManager.rigaListino))
        Next
        grdListino.Refresh()
    End Sub

    ''' <summary>
    ''' 'Inserisci': beside each checked row of the list, a new row of its article with the values
    ''' of 'Imposta Nuovi Valori' (a new quantity band); saved with Salva.
    ''' </summary>
    Private Sub btnInserisci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInserisci.Click
        If listinosel Is Nothing Then Exit Sub
        For Each r As GridEXRow In grdListino.GetCheckedRows
            ' The copy starts with every value of the checked row. impostaValori then overrides
            ' the fields that were given a value.
            Dim i As ListinoArticoloManager.rigaListino = CType(r.DataRow, ListinoArticoloManager.rigaListino)
            Dim riga As New ListinoArticoloManager.rigaListino(listinosel.IDLIST, i.idArticolo, i.codiceArticolo, i.prezzoAnagrafica, i.prezzo, i.sconto, i.deduzione, i.daQta, i.aQta, 0, listinosel.IDLIST,
                                                               i.descrizioneArticolo, i.statoArticolo, i.tagliaArticolo, i.coloreArticolo, i.annoArticolo, i.stagioneArticolo, i.continuativoArticolo,
                                                               i.marchioArticolo, i.fasciaArticolo, i.repartoArticolo, i.gruppoArticolo, i.famigliaArticolo, i.produttore, i.UM, i.PXC, i.qtaMinVend,
                                                               i.note, i.magPerc, i.magVal, i.przOrig)
            impostaValori(riga)
            listinosel.righe.Add(riga)
        Next
        ' Rebinding is needed for the appended rows to show, for the same reason as in
        ' aggiungiArticoli.
        grdListino.DataSource = Nothing
        ListinoDBindingSource.DataSource = listinosel.righe
        grdListino.DataSource = ListinoDBindingSource
    End Sub

    ''' <summary>
    ''' Sets on a row the values of 'Imposta Nuovi Valori' as duplica sets its own: a value left at 0
    ''' keeps the row's; the markup (% or value), only with no price, goes on the article's price
    ''' with 'Su Prz. Anagrafica', else on the row's, which the row keeps as its original price.
    ''' </summary>
    Private Sub impostaValori(ByVal riga As ListinoArticoloManager.rigaListino)
        Dim maggiorazione As Decimal = CDec(edMaggiorazione.Value)
        ' A price takes precedence: when one is given, any markup is ignored.
        If CDec(edPrezzo.Value) <> 0 Then
            riga.prezzo = CDec(edPrezzo.Value)
        ElseIf maggiorazione <> 0 Then
            ' The base is stored as przOrig before the markup is applied.
            riga.przOrig = If(chkSuPrezzoArticolo.Checked, riga.prezzoAnagrafica, riga.prezzo)
            riga.magPerc = If(optMaggPerc.Checked, maggiorazione, 0D)
            riga.magVal = If(optMaggPerc.Checked, 0D, maggiorazione)
            ' Example: a base of 20 with a 10% markup gives 20 × 1.1 + 0 = 22. A value markup of 3
            ' on the same base gives 20 × 1 + 3 = 23.
            riga.prezzo = riga.przOrig * (1 + riga.magPerc / 100) + riga.magVal
        End If
        ' A field left at 0 keeps the row's value, so these fields cannot set a row value to 0.
        If CDec(edSconto1.Value) <> 0 Then riga.sconto = CDec(edSconto1.Value)
        If CDec(edDeduzione.Value) <> 0 Then riga.deduzione = CDec(edDeduzione.Value)
        If CDec(edDaQta.Value) <> 0 Then riga.daQta = CDec(edDaQta.Value)
        If CDec(edAQta.Value) <> 0 Then riga.aQta = CDec(edAQta.Value)
    End Sub
End Class
