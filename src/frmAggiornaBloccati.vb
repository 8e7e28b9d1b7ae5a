' Shows two position-aligned lists of articles side by side in a grid so the user can choose which
' ones to unblock. Rows whose cost or price differ between the two lists start checked. Enter or
' OK walks the grid. For each checked row, the matching articles in the second list get their
' price state set to Aperto and are written to the database, and the dialog closes with OK. Escape
' or Annulla closes it with Cancel and changes nothing.
Imports DorvoRio.Manager
Imports DorvoRio.Manager.ArticoliManager
Public Class frmAggiornaBloccati

    ''' <summary>
    ''' Second inner list of the constructor argument, stored at the end of CaricaGriglia; Conferma
    ''' looks up and updates articles only here, never in the first list.
    ''' </summary>
    Private lstServer As List(Of Articolo)

    ''' <summary>
    ''' The argument needs at least two inner lists, with index 1 at least as long as index 0 and
    ''' matched to it by position. The dropdowns are bound before any row is added.
    ''' </summary>
    Public Sub New(ByRef lstArticoliBloccati As List(Of List(Of Articolo)))
        InitializeComponent()

        'carico taglie e colori
        caricaTaglieColori()

        'carico lista degli articoli spezzati
        CaricaGriglia(lstArticoliBloccati)

        grdSpezzati.Select()
    End Sub

    Private Sub frmAggiornaBloccati_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter and Escape act the same as btnOK and btnAnnulla.
        Select Case e.KeyCode
            Case Keys.Enter, Keys.Return
                Conferma(grdSpezzati.GetRows())
            Case Keys.Escape
                'chiudo la maschera e annullo il comando
                Annulla()
        End Select
    End Sub

    Private Sub frmAggiornaBloccati_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'applico lo stile alla maschera
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
    End Sub

    ''' <summary>
    ''' Row i combines item i of both lists; Taglia, Colore and Descrizione are taken only from the
    ''' first list.
    ''' </summary>
    Private Sub CaricaGriglia(ByRef lstSpezzati As List(Of List(Of Articolo)))
        'carico tutti gli articoli alla base delle precedenze impostate
        For i As Integer = 0 To lstSpezzati(0).Count - 1
            Dim Red As Janus.Windows.GridEX.GridEXRow

            ' For example, prices 10 and 10 with costs 5 and 6 fail the test, so the row starts
            ' checked; only rows where both values match start unchecked.
            If lstSpezzati(0)(i).Prezzo = lstSpezzati(1)(i).Prezzo And lstSpezzati(0)(i).Costo = lstSpezzati(1)(i).Costo Then
                Red = grdSpezzati.AddItem(Janus.Windows.GridEX.RowCheckState.Unchecked, lstSpezzati(0)(i).IdArticolo, lstSpezzati(0)(i).Articolo, lstSpezzati(0)(i).Taglia, lstSpezzati(0)(i).Colore, _
                        lstSpezzati(0)(i).Descrizione, lstSpezzati(0)(i).Costo, lstSpezzati(1)(i).Costo, lstSpezzati(0)(i).Prezzo, lstSpezzati(1)(i).Prezzo)
                Red.CheckState = Janus.Windows.GridEX.RowCheckState.Unchecked
            Else
                Red = grdSpezzati.AddItem(Janus.Windows.GridEX.RowCheckState.Checked, lstSpezzati(0)(i).IdArticolo, lstSpezzati(0)(i).Articolo, lstSpezzati(0)(i).Taglia, lstSpezzati(0)(i).Colore, _
                        lstSpezzati(0)(i).Descrizione, lstSpezzati(0)(i).Costo, lstSpezzati(1)(i).Costo, lstSpezzati(0)(i).Prezzo, lstSpezzati(1)(i).Prezzo)
                Red.CheckState = Janus.Windows.GridEX.RowCheckState.Checked
            End If
        Next

        ' Keeps the second list for Conferma.
        lstServer = lstSpezzati(1)
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Annulla()
    End Sub

    Private Sub Annulla()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rows that have children are not updated themselves; the method calls itself on their child
    ''' records.
    ''' </summary>
    Private Sub Conferma(ByRef rowList() As Janus.Windows.GridEX.GridEXRow)
        Try
            For Each Elem As Janus.Windows.GridEX.GridEXRow In rowList
                If (Elem.Children > 0) Then
                    Conferma(Elem.GetChildRecords())
                Else
                    If Elem.CheckState = Janus.Windows.GridEX.RowCheckState.Checked Then
                        'recupero i dati dell'articolo
                        Dim IDArticolo As String = Elem.Cells("IDArticolo").Value

                        ' The loop does not stop at the first match, so every article with this
                        ' IdArticolo is updated.
                        For Each itm As Articolo In lstServer
                            If itm.IdArticolo = IDArticolo Then
                                ' Passes the article's own Prezzo, Costo and Taglia, so only the
                                ' state changes to Aperto.
                                itm.SetStatoPrezzoArticoloClient(Articolo.StatoPrezzoArticolo.Aperto, itm.Prezzo, itm.Costo, itm.Taglia, itm.Prezzo, "Prezzo", "")
                                itm.aggiornaDB(CFGManager.TipoGestioneArticolo, False, True, False, -1, False)
                            End If
                        Next
                    End If
                End If
            Next

            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("Sblocco Articoli Client", "Errore nell'aggiornamento dell'anagrafica articoli client", ex)
            Throw New Exception("Errore nell'aggiornamento dell'anagrafica articoli client", ex)
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Conferma(grdSpezzati.GetRows())
    End Sub

    ''' <summary>
    ''' Binds the Taglie and Colori dropdowns of the grid to the TAGLIA and COLORE data returned by
    ''' the manager.
    ''' </summary>
    Private Sub caricaTaglieColori()
        'creo la manager
        Dim dsv As New fendalia.common.DesvarManager

        'carico le taglie
        CType(grdSpezzati.DropDowns("Taglie"), Janus.Windows.GridEX.GridEX).SetDataBinding(dsv.leggi("TAGLIA", ""), "Taglia")

        'carico i colori
        CType(grdSpezzati.DropDowns("Colori"), Janus.Windows.GridEX.GridEX).SetDataBinding(dsv.leggi("COLORE", ""), "Colore")

        'chiudo la manager
        dsv = Nothing
    End Sub
End Class
