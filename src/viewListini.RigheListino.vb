Imports DorvoRio.Manager
Imports Janus.Windows.GridEX

Partial Public Class viewListini
    Inherits DorvoRio.viewBase

    ''' <summary>
    ''' Loads price list codice into listinosel and its rows into grdListino, or builds a new empty
    ''' one in memory when nuovo is set. caricaArticoli also fills the article grid the rows are
    ''' taken from (visible articles only). The dates and the shop are used for a new list.
    ''' </summary>
    Private Sub caricaListino(ByVal codice As Long, ByVal caricaArticoli As Boolean, ByVal nuovo As Boolean,
                              ByVal daData As Date?, ByVal aData As Date?, ByVal IDNegozio As String)
        Try
            Cursor.Current = Cursors.WaitCursor
            If lstMng Is Nothing Then
                lstMng = New ListinoArticoloManager
                ctx = New ctxListiniDataContext
            End If
            If caricaArticoli Then
                ArticoliBindingSource.DataSource = (From a In ctx.ctxLST_Articolo Where a.Stato = ArticoliManager.Articolo.StatoArticolo.Visibile.ToString Order By a.Articolo, a.Colore, a.Taglia).ToList
            End If
            If nuovo Then
                listinosel = lstMng.nuovo(codice, daData.GetValueOrDefault(Now.Date), aData.GetValueOrDefault(Now.Date), edListino.Text, IDNegozio, edNote.Text)
            Else
                listinosel = lstMng.getListino(codice, daData.GetValueOrDefault, aData.GetValueOrDefault)
            End If
            grdListino.DataSource = Nothing
            If listinosel Is Nothing Then
                ListinoDBindingSource.DataSource = Nothing
                frmMsgBox.MostraMessaggio("Listino " & codice & " inesistente.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Else
                edListino.Text = listinosel.nome
                ccDaDataT.Value = listinosel.daData
                ccADataT.Value = listinosel.aData
                ListinoDBindingSource.DataSource = listinosel.righe
            End If
            grdListino.DataSource = ListinoDBindingSource
            ColoraGriglia()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Removes the checked rows from the selected price list. Rows already stored are deleted from
    ''' the database at once, through the manager's save of the deleted rows.
    ''' </summary>
    Private Sub cancellaRighe()
        If listinosel Is Nothing OrElse grdListino.GetCheckedRows.Length = 0 Then
            frmMsgBox.MostraMessaggio("Selezionare le righe del listino da cancellare.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Exit Sub
        End If
        If Not frmMsgBox.MostraMessaggio("Cancello le " & grdListino.GetCheckedRows.Length & " righe selezionate?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then Exit Sub
        Dim cancellate As New List(Of ListinoArticoloManager.rigaListino)
        For Each r As GridEXRow In grdListino.GetCheckedRows
            Dim riga As ListinoArticoloManager.rigaListino = CType(r.DataRow, ListinoArticoloManager.rigaListino)
            riga.cancellato = True
            cancellate.Add(riga)
        Next
        If cancellate.Exists(Function(riga) riga.IDLISD > 0) AndAlso
            lstMng.salva(New List(Of ListinoArticoloManager.rigaListino), cancellate, listinosel.IDLIST, Nothing, listinosel.daData, listinosel.aData, Nothing, listinosel.IDNegozio) Is Nothing Then
            frmMsgBox.MostraMessaggio("Errore nella cancellazione delle righe del listino.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Exit Sub
        End If
        listinosel.righe.RemoveAll(Function(riga) riga.cancellato)
        grdListino.DataSource = Nothing
        ListinoDBindingSource.DataSource = listinosel.righe
        grdListino.DataSource = ListinoDBindingSource
    End Sub

End Class
