' Loads the list of size groups into a grid and keeps the group on screen in two fields: its name
' and its loaded definition. Selecting a row, saving or deleting all end in MostraGruppo, which
' fills both fields and the sizes text box. NuovoGruppo only sets a pending name and clears the
' box, so a new group reaches storage only when SalvaGruppo runs afterwards. The buttons and the
' command bar keys lead to the same four actions.
Imports DorvoRio.fendalia.common

''' <summary>
''' Size groups (GruppiTaglie) used by the sizes statistics: the list of groups and, for the one
''' selected, its sizes in report order, one a line.
''' </summary>
Public Class viewGruppiTaglie

    ''' <summary>
    ''' Loaded definition of the group shown. It is Nothing both when no group is shown and when a
    ''' new name is waiting to be saved, and SalvaGruppo uses that to choose its save call.
    ''' </summary>
    Private mGruppo As GruppiTaglieManager.GruppoTaglia = Nothing
    ''' <summary>
    ''' Name of the group shown; while it is Nothing, saving and deleting stop with a message.
    ''' </summary>
    Private mNomeGruppo As String = Nothing

    Private Sub viewGruppiTaglie_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        CaricaGruppi()
    End Sub

    Private Sub CaricaGruppi(Optional ByVal selezionato As String = Nothing)
        Dim ds As DataSet = GruppiTaglieManager.caricalistaGruppiTaglie()
        ' On a missing or empty dataset the grid and the group shown are left as they were.
        If ds Is Nothing OrElse ds.Tables.Count = 0 Then
            frmMsgBox.MostraMessaggio("Errore nella lettura dei gruppi taglie.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Return
        End If
        ' The columns are rebuilt from the table on each reload, so the data must carry a
        ' "NomeGruppo" column for the lookups below.
        grdGruppi.DataSource = ds.Tables(0)
        grdGruppi.RetrieveStructure()
        ' the group shown is the grid's current row: the one just saved, else the first
        If selezionato IsNot Nothing Then grdGruppi.Find(grdGruppi.RootTable.Columns("NomeGruppo"), Janus.Windows.GridEX.ConditionOperator.Equal, selezionato, -1, 1)
        ' Only a record row holds a NomeGruppo value; in any other case the group shown is
        ' cleared.
        If grdGruppi.GetRow IsNot Nothing AndAlso grdGruppi.GetRow.RowType = Janus.Windows.GridEX.RowType.Record Then
            MostraGruppo(grdGruppi.GetValue("NomeGruppo").ToString)
        Else
            MostraGruppo(Nothing)
        End If
    End Sub

    Private Sub MostraGruppo(ByVal nome As String)
        mNomeGruppo = nome
        ' When caricaGruppoTaglie returns Nothing, the name is still kept and the box is left
        ' empty, so a later save takes the new-group path.
        mGruppo = If(nome Is Nothing, Nothing, GruppiTaglieManager.caricaGruppoTaglie(nome))
        lblGruppo.Text = If(nome Is Nothing, "Nessun gruppo selezionato", "Gruppo: " & nome)
        edTaglie.Text = If(mGruppo Is Nothing, "", String.Join(vbCrLf, mGruppo.taglie.ToArray))
    End Sub

    Private Sub grdGruppi_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGruppi.SelectionChanged
        ' Rows that are not records leave the group shown unchanged, unlike CaricaGruppi, which
        ' clears it.
        If grdGruppi.GetRow IsNot Nothing AndAlso grdGruppi.GetRow.RowType = Janus.Windows.GridEX.RowType.Record Then
            MostraGruppo(grdGruppi.GetValue("NomeGruppo").ToString)
        End If
    End Sub

    Private Sub NuovoGruppo()
        Dim f As New frmNomeGruppoTaglie("", "Nuovo gruppo taglie")
        If f.ShowDialog(frmDorvoRio) = DialogResult.OK Then
            ' a name the list already holds is refused, as the definitions refuse a code already there
            If CInt(grdGruppi.GetTotal(grdGruppi.RootTable.Columns("NomeGruppo"), Janus.Windows.GridEX.AggregateFunction.Count, New Janus.Windows.GridEX.GridEXFilterCondition(grdGruppi.RootTable.Columns("NomeGruppo"), Janus.Windows.GridEX.ConditionOperator.Equal, f.NomeGruppo))) > 0 Then
                frmMsgBox.MostraMessaggio("Gruppo taglie " & f.NomeGruppo & " già presente.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Else
                ' The new name is held only in these fields; selecting another row replaces it
                ' before anything is saved.
                mNomeGruppo = f.NomeGruppo
                mGruppo = Nothing
                lblGruppo.Text = "Gruppo: " & mNomeGruppo
                edTaglie.Text = ""
                edTaglie.Focus()
            End If
        End If
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Saves the sizes of the group shown; the other settings of an existing group are kept.
    ''' </summary>
    Private Sub SalvaGruppo()
        If mNomeGruppo Is Nothing Then
            frmMsgBox.MostraMessaggio("Nessun gruppo selezionato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Return
        End If
        ' Both line endings are split, each size is trimmed and blank lines are dropped, so "S", "
        ' M ", "" and "L" give S, M, L.
        Dim taglie As List(Of String) = edTaglie.Text.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.None).Select(Function(t) t.Trim).Where(Function(t) t <> "").ToList
        If taglie.Count = 0 Then
            frmMsgBox.MostraMessaggio("Inserisci almeno una taglia.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Return
        End If
        Dim ok As Boolean
        ' A Nothing definition means the name came from NuovoGruppo or could not be loaded, so
        ' only the name and the sizes are sent.
        If mGruppo Is Nothing Then
            ok = GruppiTaglieManager.salvaGruppoTaglie(mNomeGruppo, taglie)
        Else
            ok = GruppiTaglieManager.salvaGruppoTaglie(mNomeGruppo, taglie, mGruppo.filtriJanus, mGruppo.filtroSQL, mGruppo.negozio, mGruppo.stagione)
        End If
        Cursor.Current = Cursors.Default
        If ok Then
            ' The reload finds the saved name again, so that group stays shown with its definition
            ' now loaded, and a second save takes the existing-group path.
            CaricaGruppi(mNomeGruppo)
        Else
            frmMsgBox.MostraMessaggio("Errore nel salvataggio del gruppo taglie.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        End If
    End Sub

    Private Sub EliminaGruppo()
        If mNomeGruppo Is Nothing Then
            frmMsgBox.MostraMessaggio("Nessun gruppo selezionato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Return
        End If
        If Not frmMsgBox.MostraMessaggio("Vuoi eliminare il gruppo taglie '" & mNomeGruppo & "'?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then Return
        Dim ok As Boolean = GruppiTaglieManager.cancellaGruppoTaglie(mNomeGruppo)
        Cursor.Current = Cursors.Default
        ' After a delete, the reload gets no name, so it shows the first row, or no group when the
        ' list is empty.
        If ok Then CaricaGruppi() Else frmMsgBox.MostraMessaggio("Errore nell'eliminazione del gruppo taglie.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
    End Sub

    Private Sub Uscita()
        frmDorvoRio.objCurrentView.UnloadObjectView()
    End Sub

    Private Sub btnNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuovo.Click
        NuovoGruppo()
    End Sub

    Private Sub btnSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalva.Click
        SalvaGruppo()
    End Sub

    Private Sub btnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnElimina.Click
        EliminaGruppo()
    End Sub

    Private Sub btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        Uscita()
    End Sub

    Private Sub cmdViewManager_CommandClick(ByVal sender As System.Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewManager.CommandClick
        ' Keys are compared exactly; any other key does nothing.
        Select Case e.Command.Key
            Case "Nuovo"
                NuovoGruppo()
            Case "Salva"
                SalvaGruppo()
            Case "Elimina"
                EliminaGruppo()
            Case "Esci"
                Uscita()
        End Select
    End Sub

End Class
