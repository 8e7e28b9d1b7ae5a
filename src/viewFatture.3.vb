Imports DorvoRio.Manager.ScontrinoManager

Imports Janus.Windows.GridEX
Imports Janus.Windows.UI.CommandBars

Partial Public Class viewFatture
    Inherits viewBase

#Region " Property "


#End Region

    'Informazioni destinatario

    Private Sub gridArticoli_UpdatingCell(sender As Object, e As Janus.Windows.GridEX.UpdatingCellEventArgs) Handles gridArticoli.UpdatingCell
        Try


            Select Case e.Column.Key
                Case "Quantita"
                    ' During UpdatingCell the cell still holds the old quantity, so the new
                    ' e.Value is used with the row's Prezzo to recompute Importo before the edit
                    ' is committed.
                    gridArticoli.CurrentRow.Cells("Importo").Value = Scontrino.CalcolaImporto(e.Value, gridArticoli.CurrentRow.Cells("Prezzo").Value, 0, 0, "VEN", True)

                    frmDorvoRio.AbilitazioneMenu(False)

                Case "Barcode"
                    ' Rows that come from receipts or delivery notes keep their barcode as is;
                    ' only a typed barcode is looked up in the catalogue.
                    If daScontrini OrElse daBolle Then
                        'skip
                    Else
                        ' Nothing means the article is not in the catalogue, "NESSUNA SELEZIONE"
                        ' means the user closed the search without choosing, and anything else is
                        ' the chosen article code.
                        Dim art As String = frmDorvoRio.RicercaArticolo(gridArticoli.GetValue("Barcode").ToString, gridArticoli, False, negozioMittente.ma, "", Nothing)
                        If art Is Nothing Then
                            frmDorvoRio.segnalaErrore("Articolo NON PRESENTE in anagrafica!")
                            gridArticoli.CancelCurrentEdit()
                            e.Cancel = True
                        ElseIf art <> "NESSUNA SELEZIONE" Then
                            ' The catalogue lookup and size selection run only when the row has no
                            ' quantity yet (empty or "0"); a row that already has a quantity is
                            ' left unchanged.
                            If gridArticoli.GetValue("Quantita").ToString <> "" And gridArticoli.GetValue("Quantita").ToString <> "0" Then


                            Else
                                '-----------------------------------------------------
                                'SPEZZATO
                                '-----------------------------------------------------
                                Dim ArticoloScelto As New Manager.ArticoliManager.Articolo(art)

                                If Not (ArticoloScelto Is Nothing) AndAlso
                               ArticoloScelto.IdArticolo <> "" AndAlso
                               ArticoloScelto.Tipo = Manager.ArticoliManager.Articolo.TipoArticolo.Completo Then
                                    ' Nothing from the size selection cancels the edit, a
                                    ' non-empty list fills the row from the chosen sizes, and an
                                    ' empty list falls back to showing the article itself.
                                    Dim Lista As List(Of Manager.ArticoliManager.Spezzato) = SelezioneSpezzato(ArticoloScelto)
                                    If Lista Is Nothing Then
                                        gridArticoli.CancelCurrentEdit()
                                        e.Cancel = True
                                    ElseIf Lista.Count > 0 Then
                                        If VisualizzaArticoloScelto(Lista, 1, gridArticoli.CurrentRow.AbsolutePosition) = False Then
                                            gridArticoli.CancelCurrentEdit()
                                            e.Cancel = True
                                        End If

                                    ElseIf VisualizzaArticoloScelto(ArticoloScelto, 1, gridArticoli.CurrentRow.AbsolutePosition) Then
                                        ' A value shorter than the minimum barcode length is a
                                        ' partial code, so it is replaced by the article barcode,
                                        ' or by the article code until a size is chosen.
                                        If e.Value.ToString.Length < Manager.CFGManager.LunghezzaMinBarcode Then
                                            'scelto un articolo ma ancora senza taglia 
                                            If Not ArticoloScelto.Barcode Is Nothing AndAlso ArticoloScelto.Barcode <> "" Then
                                                e.Value = ArticoloScelto.Barcode
                                            Else
                                                'metto il codice finche non accede la la taglia 
                                                e.Value = art
                                            End If
                                        End If
                                    Else
                                        gridArticoli.CancelCurrentEdit()
                                        e.Cancel = True

                                    End If

                                Else
                                    'non è spezzato, visualizzo il det,qta e importo
                                    If VisualizzaArticoloScelto(ArticoloScelto, 1, 1) Then
                                        If e.Value.ToString.Length < Manager.CFGManager.LunghezzaMinBarcode Then
                                            'scelto un articolo ma ancora senza taglia 
                                            If Not ArticoloScelto.Barcode Is Nothing AndAlso ArticoloScelto.Barcode <> "" Then
                                                e.Value = ArticoloScelto.Barcode
                                            Else
                                                'metto il codice finche non accede la la taglia 
                                                e.Value = art
                                            End If
                                        End If
                                    Else
                                        gridArticoli.CancelCurrentEdit()
                                        e.Cancel = True
                                    End If

                                End If

                            End If

                        Else
                            'non voglio più inserire l'articolo
                            gridArticoli.CancelCurrentEdit()
                            e.Cancel = True

                        End If

                    End If


            End Select

        Catch ex As Exception
            fendalia.common.MyLog.SystemError("viewFatture", "Errore in gridArticoli.UpdatingCell", ex)
            ' Any failure during the lookup cancels the edit, so a half-filled row is never
            ' committed.
            e.Cancel = True
        Finally
            ' After a cancel the cell text is selected so the user can retype straight away.
            If e.Cancel Then gridArticoli.SelectCurrentCellText()
        End Try
    End Sub

    ' Totals follow each committed quantity and each new row.
    Private Sub gridArticoli_CellUpdated(sender As Object, e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles gridArticoli.CellUpdated
        If e.Column.Key = "Quantita" Then CalcolaTotale()
    End Sub

    Private Sub gridArticoli_RecordAdded(sender As Object, e As EventArgs) Handles gridArticoli.RecordAdded
        CalcolaTotale()
        frmDorvoRio.AbilitazioneMenu(False)
    End Sub

    Private Sub btnEsci_Click(sender As Object, e As EventArgs) Handles btnEsci.Click
        Uscita()
    End Sub

    ''' <summary>
    ''' A number typed by hand replaces the one taken from the invoice counter.
    ''' </summary>
    Private Sub edNumFatt_ValueChanged(sender As Object, e As EventArgs) Handles edNumFatt.ValueChanged
        NumeroFatturaNegozio = CInt(edNumFatt.Value)
    End Sub

#Region " Dati Cliente "

    ''' <summary>
    ''' The customer dialog opens filled with the recipient fields shown on screen; IdCliente stays
    ''' 0 when the ID box does not hold an integer.
    ''' </summary>
    Private Sub inserisciDatiCliente()

        Dim IdCliente As Integer = 0
        Integer.TryParse(edIDClienteDestinatario.Text, IdCliente)
        Dim fNC As New frmNuovoCliente(Manager.CFGManager.Modalita.ToUpper = "SERVER",
                                      True,
                                      False,
                                      edRagSocDestinatario.Text,
                                      edPIVADestinatario.Text,
                                      edCFDestinatario.Text,
                                      edTelDestinatario.Text,
                                      edFaxDestinatario.Text,
                                      edIndirizzoDestinatario.Text,
                                      edCAPDestinatario.Text,
                                      edCittaDestinatario.Text,
                                      edProvinciaDestinatario.Text,
                                      edPaeseDestinatario.Text,
                                       "",
                                      "",
                                      "",
                                      "",
                                      "", IdCliente)

        fNC.ShowDialog()
        ' Only OK copies the customer back into the recipient fields; any other close keeps the
        ' current data.
        If fNC.DialogResult = Windows.Forms.DialogResult.OK Then
            VisualizzaDatiDestinatario(fNC.Cliente)
        End If
    End Sub
    Private Sub selezionaCliente()


        'selezione da tabella clienti 
        Dim fSel As New frmSelezionaCliente(-1L)
        fSel.ShowDialog()

        If fSel.DialogResult = Windows.Forms.DialogResult.OK Then
            VisualizzaDatiDestinatario(fSel.Cliente)
        End If

    End Sub

#End Region

    Private Sub ccDataFatt_ValueChanged(sender As Object, e As EventArgs) Handles ccDataFatt.ValueChanged

        ' The invoice number is refreshed only when the year changes, for example when moving from
        ' December to January of the next year. This check must run before DataFatturaNegozio is
        ' overwritten, because it compares against the previous date.
        If Year(DataFatturaNegozio) = Year(ccDataFatt.Value) Then
            'skip 
        Else
            aggiornaNumeroFattura()
        End If

        ' The new date is stored only after the check, so the next change is compared against this
        ' date.
        DataFatturaNegozio = ccDataFatt.Value

        uiPanelProva.Text = "Emissione Fatture - Stagione " & stagioneCorrente & " - " & DataFatturaNegozio.ToLongDateString

    End Sub

End Class
