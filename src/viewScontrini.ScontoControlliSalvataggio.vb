' Applies operator-chosen discounts to receipt lines in the article grid and runs the checks that
' decide whether a receipt may be edited or saved. The discount routine makes each targeted grid
' row current, reads its cells, works out the base price and discount, and rebuilds the line
' through VisualizzaArticoloScelto. It then recalculates the total and marks the receipt as
' modified. The save-side helpers each return False to stop the caller: when an archived receipt
' is fiscalized or the user declines, when no operator is chosen, or when the user refuses to save
' lines from other seasons or from brands not linked to the shop.
Imports DorvoRio.Manager
Imports DorvoRio.Manager.ScontrinoManager
Imports DorvoRio.Manager.ArticoliManager
Imports DorvoRio.Manager.CFGManager
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Janus.Windows.GridEX
Imports DorvoRio.Manager.NegoziManager
Imports Janus.Windows.CalendarCombo
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Transactions
Imports DorvoRio.fendalia.common


Partial Public Class viewScontrini
    Inherits DorvoRio.viewBase

#Region "Membri Privati"
#End Region


#Region "Gestione Scontrini"
    ''' <summary>
    ''' A Riga of zero or more discounts only the currently selected rows, and a negative Riga
    ''' discounts every data row. Originale picks the base price: True uses the list price
    ''' PrezzoArticolo, and False uses the current Prezzo so that a new discount stacks on an
    ''' earlier one.
    ''' </summary>
    Private Sub ApplicaSconto(ByVal Riga As Integer, Optional ByVal Originale As Boolean = True)
        Dim FasciaPrezzo As Integer
        Dim tipoOperazione As String
        Dim valoreOriginale As Decimal
        Dim Prezzo As Decimal
        Dim Quantita As Decimal
        Dim Sconto As Decimal
        Dim PrezzoImposto As Decimal?
        Dim Categoria, Peso As Integer


        ' The dialog is seeded with the three discount presets from the configuration.
        Dim frmSconto As New frmSelezionaSconto(CFGManager.Sconto1, CFGManager.Sconto2, CFGManager.Sconto3)

        Try
            ' Any pending cell edit is discarded before the dialog opens, so the cells read below
            ' hold committed values.
            gridArticoli.CancelCurrentEdit()

            'Visualizzo la form dove l'utente digita lo Sconto
            frmSconto.ShowDialog(My.Forms.frmDorvoRio)
            If frmSconto.DialogResult = Windows.Forms.DialogResult.OK Then

                If Riga >= 0 Then
                    'applica lo sconto solo alle righe selezionate
                    Dim SelectedRowsList As List(Of GridEXRow) = New List(Of GridEXRow)

                    ' The selection is copied into a list before the loop, because the loop moves
                    ' the current row and so works from a fixed set of rows.
                    For Each row As GridEXSelectedItem In Me.gridArticoli.SelectedItems
                        SelectedRowsList.Add(row.GetRow())
                    Next
                    For Each GridRow As GridEXRow In SelectedRowsList
                        ' GetRow always reads the current row, so each selected row is made
                        ' current before its cells are read.
                        gridArticoli.Row = GridRow.Position
                        valoreOriginale = CDec(gridArticoli.GetRow.Cells("PrezzoArticolo").Value)

                        tipoOperazione = CStr(gridArticoli.GetRow.Cells("TipoAzione").Value)
                        Quantita = CDec(gridArticoli.GetRow.Cells("Quantita").Value)
                        Sconto = CDec(gridArticoli.GetRow.Cells("Sconto").Value)
                        FasciaPrezzo = CInt(gridArticoli.GetRow.Cells("FasciaPrezzo").Value)
                        Categoria = CInt(gridArticoli.GetRow.Cells("Categoria").Value)
                        Peso = CInt(gridArticoli.GetRow.Cells("Peso").Value)

                        ' Lines whose action is OMG keep their existing discount and are skipped.
                        If tipoOperazione <> TipoVendita2String(TipoVendita.OMG) Then
                            ' Example: with PrezzoArticolo 100 and Prezzo 90 after an earlier 10%,
                            ' Originale True applies the new discount to 100 and False applies it
                            ' to 90.
                            If Originale Then
                                Prezzo = valoreOriginale
                            Else
                                ' in sconto composto si applica lo sconto cumulativo Successivo su quello precedente
                                Prezzo = CDec(gridArticoli.GetRow.Cells("Prezzo").Value)
                            End If

                            ' For a composed discount, the row's existing discount becomes the
                            ' form's base before Sconto is read, so the value returned is worked
                            ' out from that row's own discount.
                            If frmSconto.ScontoComposto AndAlso frmSconto.ScontoBase <> Sconto Then
                                frmSconto.ScontoBase = Sconto
                            End If
                            ' in sconto composto si applica lo sconto cumulativo Successivo su quello precedente
                            Sconto = frmSconto.Sconto

                            ' CInt rounds the decimal quantity to the nearest whole number, with
                            ' halves going to the even number, so 2.5 becomes 2.
                            VisualizzaArticoloScelto(New Articolo(CStr(gridArticoli.GetRow.Cells("IDArticolo").Value)), tipoOperazione, Prezzo, CInt(Quantita), Sconto, PrezzoImposto, Nothing, Categoria, Peso)
                        End If
                    Next
                Else
                    ' applica lo sconto a tutta la colonna
                    For Each data As GridEXRow In gridArticoli.GetDataRows
                        ' The row is moved to and the grid refreshed before the row is made
                        ' current and read, the same cell reads as in the selected-rows branch.
                        gridArticoli.MoveTo(data.Position)
                        gridArticoli.Refresh()

                        gridArticoli.Row = data.Position
                        ' Only Record rows carry article cells; any other row type returned by
                        ' GetDataRows is passed over.
                        If gridArticoli.GetRow.RowType = RowType.Record Then
                            valoreOriginale = CDec(gridArticoli.GetRow.Cells("PrezzoArticolo").Value)

                            tipoOperazione = gridArticoli.GetValue("TipoAzione").ToString()
                            Quantita = CDec(gridArticoli.GetRow.Cells("Quantita").Value)
                            Sconto = CDec(gridArticoli.GetRow.Cells("Sconto").Value)
                            FasciaPrezzo = CInt(gridArticoli.GetRow.Cells("FasciaPrezzo").Value)
                            Categoria = CInt(gridArticoli.GetValue("Categoria"))
                            Peso = CInt(gridArticoli.GetValue("Peso"))

                            If tipoOperazione <> TipoVendita2String(TipoVendita.OMG) Then
                                If Originale Then
                                    Prezzo = valoreOriginale
                                Else
                                    Prezzo = CDec(gridArticoli.GetRow.Cells("Prezzo").Value)
                                End If
                                If frmSconto.ScontoComposto AndAlso frmSconto.ScontoBase <> Sconto Then
                                    frmSconto.ScontoBase = Sconto
                                End If
                                Sconto = frmSconto.Sconto
                                VisualizzaArticoloScelto(New Articolo(CStr(gridArticoli.GetRow.Cells("IDArticolo").Value)), tipoOperazione, Prezzo, CInt(Quantita), Sconto, PrezzoImposto, Nothing, Categoria, Peso)
                            End If
                        End If
                    Next

                End If

                ' The total is recalculated only after every line has been rebuilt, and the
                ' receipt is flagged as changed so that later save checks see it as modified.
                AttivaRiga(False)
                CalcolaTotale()
                ScontrinoModificato(True)
            End If
        Catch ex As Exception
            ' Errors are logged and swallowed, so a failure part-way leaves earlier rows already
            ' discounted; the Finally block still runs.
            MyLog.SystemError("viewSC", "Errore in InserisciSconto", ex)
        Finally
            ' The Finally block runs on success, on cancel and on error, so the row is reactivated
            ' and the dialog is disposed in every case.
            AttivaRiga(True)
            frmSconto.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Always returns False.
    ''' </summary>
    Private Function versioneDemo() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Returns whether the receipt may be edited, and sets chiudiFinestra to tell the caller
    ''' whether to close the window instead.
    ''' </summary>
    Private Function scontrinoModificabile(ByRef chiudiFinestra As Boolean) As Boolean
        Dim bModificabile = False

        If CaricoDaArchivio Then ' caricato da archivio
            If Not datiModificati Then ' lo scontrino non ha subito modifiche
                chiudiFinestra = True
                bModificabile = False
            ElseIf NumeroScontrinoCassa > 0 Then ' FISCALIZZATO O FATTURA FISCALE
                frmMsgBox.MostraMessaggio("Scontrino FISCALIZZATO." & vbCrLf & "Impossibile modificarlo", frmMsgBox.tipoFinestra.Ok)
                chiudiFinestra = False
                bModificabile = False
            ElseIf Stato = Scontrino.StatoScontrino.CH Then ' già salvato e chiuso
                ' Answering No closes the window without editing, and the default button is No.
                If frmMsgBox.MostraMessaggio("Scontrino GIA' CHIUSO." & vbCrLf & "Vuoi veramente modificarlo?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then
                    chiudiFinestra = False
                    bModificabile = True
                Else
                    chiudiFinestra = True
                    bModificabile = False
                End If
            Else ' non sembrano esserci problemi, lo si può modificare
                chiudiFinestra = False
                bModificabile = True
            End If
        Else ' nuovo scontrino: modificabile!
            ' A receipt not loaded from the archive is always editable and the window stays open.
            chiudiFinestra = False
            bModificabile = True
        End If

        Return bModificabile

    End Function

    ''' <summary>
    ''' Returns False only when an operator had to be asked for and none was given; in every other
    ''' case it returns True.
    ''' </summary>
    Private Function richiediOperatore() As Boolean

        If ChiediOperatore AndAlso Not cmbIDOperatore.DataSource Is Nothing Then
            ' With an empty operator list or an operator already selected, no dialog is shown and
            ' the save may go on.
            If CType(cmbIDOperatore.DataSource, List(Of Operatore)).Count > 0 AndAlso cmbIDOperatore.SelectedItem Is Nothing Then
                ' nessun operatore selezionato: lo si chiede
                Dim idOperatore As Integer = -1
                Dim frmX As New frmRichiediOperatore(Me.IDNegozio,, False)
                frmX.ShowDialog(Me)
                If frmX.DialogResult = Windows.Forms.DialogResult.OK Then
                    idOperatore = frmX.IDOperatore
                End If
                frmX.Dispose()

                ' A cancelled dialog leaves idOperatore at -1, and an ID of zero is rejected the
                ' same way.
                If idOperatore <= 0 Then
                    ' non è stato definito l'operatore. Non salvo lo scontrino.
                    frmMsgBox.MostraMessaggio("OPERATORE NON DEFINITO. Impossibile salvare i dati.", frmMsgBox.tipoFinestra.Ok)
                    cmbIDOperatore.Select()
                    Return False
                Else
                    ' inserisco l'operatore scelto per tutte le righe dello scontrino
                    cmbIDOperatore.Value = idOperatore
                    ' The chosen operator is written both to the combo and to every receipt line.
                    ImpostaOperatorePerTutteLeRighe(idOperatore)
                End If
            End If
        End If
        Return True
    End Function

    Private Function salvaNonInStagione() As Boolean
        Dim conditionInStagione As New GridEXFilterCondition(gridArticoli.RootTable.Columns("InStagione"), ConditionOperator.Equal, "False")
        ' A second condition, quantity greater than zero, is added to the InStagione = False
        ' filter.
        conditionInStagione.AddCondition(New GridEXFilterCondition(gridArticoli.RootTable.Columns("Quantita"), ConditionOperator.GreaterThan, 0))

        ' The count comes from the grid's aggregate over the rows matching the filter, not from a
        ' loop over the rows.
        Dim nonStagione As Integer = CInt(gridArticoli.GetTotal(gridArticoli.RootTable.Columns("InStagione"), AggregateFunction.Count, conditionInStagione))
        ' AndAlso skips the prompt when the count is zero; a No answer stops the save.
        If nonStagione > 0 AndAlso frmMsgBox.MostraMessaggio("ATTENZIONE: lo scontrino contiene " & nonStagione.ToString & " articoli di STAGIONI DIVERSE dalla stagione di vendita '" & CFGManager.StagioneCorrente & "' corrente." & vbCrLf & vbCrLf & "Vuoi salvare lo scontrino?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) = False Then
            Return False
        End If
        Return True
    End Function

    Private Function salvaArticoliNonDelNegozio() As Boolean
        ' controllo se ci sono articoli non associati al negozio
        Dim conditionInMarchi As New GridEXFilterCondition(gridArticoli.RootTable.Columns("InMarchi"), ConditionOperator.Equal, "False")
        ' Unlike the season check, this count has no quantity condition, so every line whose brand
        ' is not linked to the shop counts.
        Dim nonInMarchi As Integer = CInt(gridArticoli.GetTotal(gridArticoli.RootTable.Columns("InMarchi"), AggregateFunction.Count, conditionInMarchi))
        If nonInMarchi > 0 AndAlso frmMsgBox.MostraMessaggio("Lo scontrino contiene " & nonInMarchi & " articoli di MARCHI NON ASSOCIATI al Negozio." & vbCrLf & "Vuoi salvare lo scontrino?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) = False Then
            Return False
        End If
        Return True
    End Function

#End Region


End Class
