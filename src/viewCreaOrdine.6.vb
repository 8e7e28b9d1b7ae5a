Imports System.Data.SqlClient
Imports ICSharpCode.SharpZipLib.Zip
Imports DorvoRio.Utilities
Imports DorvoRio.ExtensionMethods
Imports DorvoRio.Utilities.Validazione
Imports DorvoRio.DocumentiManager
Imports DorvoRio.Manager

Partial Public Class viewCreaOrdine
    Inherits viewBase

    'seleziona grid (tabella articoli)

    Private Sub cmbStagioneArticolo_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' SelectedValue can be either DBNull or Nothing when no season is chosen, so both are
        ' excluded before CStr.
        If Me.chkForzaStagioneArticoli.Checked AndAlso cmbStagioneArticolo.SelectedValue IsNot DBNull.Value AndAlso cmbStagioneArticolo.SelectedValue IsNot Nothing Then

            defaultStagione = CStr(cmbStagioneArticolo.SelectedValue)
            gridRighe.RootTable.Columns("Stagione").DefaultValue = defaultStagione
            caricaArticoli()
        End If
    End Sub

    Private Sub edAnnoArticolo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If chkForzaStagioneArticoli.Checked Then
            ' Keeps the last two digits of a four-digit year, so 2024 gives "24" and 7 gives "07"
            ' after padding to "0007".
            defaultAnno = CStr(edAnnoArticolo.Value).PadLeft(4, "0"c).Substring(2, 2)
            gridRighe.RootTable.Columns("Anno").DefaultValue = defaultAnno
            caricaArticoli()
        End If
    End Sub

    Private Sub chkForzaStagioneArticoli_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If chkForzaStagioneArticoli.Checked Then
            defaultAnno = CStr(edAnnoArticolo.Value).PadLeft(4, "0"c).Substring(2, 2)
            ' With no season selected, defaultStagione keeps whatever value it already had.
            If cmbStagioneArticolo.SelectedValue IsNot DBNull.Value AndAlso cmbStagioneArticolo.SelectedValue IsNot Nothing Then
                defaultStagione = CStr(cmbStagioneArticolo.SelectedValue)
            End If

            gridRighe.RootTable.Columns("Anno").DefaultValue = defaultAnno
            gridRighe.RootTable.Columns("Stagione").DefaultValue = defaultStagione
        Else
            ' When forcing is off, new rows take the document's own season and year instead of the
            ' article filter's.
            defaultAnno = Nothing
            defaultStagione = Nothing
            gridRighe.RootTable.Columns("Anno").DefaultValue = CStr(edAnnoStagione.Value).PadLeft(4, "0"c).Substring(2, 2)
            gridRighe.RootTable.Columns("Stagione").DefaultValue = CStr(cmbStagione.SelectedValue)
        End If
        ' The article list is reloaded in both branches so it always matches the current forcing
        ' state.
        caricaArticoli()
    End Sub

    Private Sub edQtaDefault_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The configured quantity and the grid's default for new rows are kept equal.
        CFGManager.QtaDefaultInCreaPLeOrdini = Me.edQtaDefault.Value
        gridRighe.RootTable.Columns("Quantita").DefaultValue = CFGManager.QtaDefaultInCreaPLeOrdini
    End Sub

    Private Function selezionataglie(ByVal articolo As String) As String

        ' A new command is built on each call, so its two parameters are never added twice.
        cmdSelezioneArticoloTaglia = MyCastDB.NuovoCommand("SELECT Articolo.Articolo,Articolo.Descrizione,Articolo.Taglia,tblTaglia.Descrizione AS descTaglia  FROM Articolo LEFT JOIN tblTaglia ON Articolo.Taglia = tblTaglia.Codice WHERE (Articolo = @Articolo AND Stato = @StatoArticolo) GROUP BY Articolo.Articolo,Articolo.Descrizione,Articolo.Taglia,tblTaglia.Descrizione, tblTaglia.Sequenza ORDER BY tblTaglia.Sequenza")
        cmdSelezioneArticoloTaglia.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", MyCastDB.tipiDati.Testo, 50))
        cmdSelezioneArticoloTaglia.Parameters.Add(MyCastDB.NuovoParametro("@StatoArticolo", MyCastDB.tipiDati.Testo, 10))
        cmdSelezioneArticoloTaglia.Parameters("@Articolo").Value = articolo
        ' Only articles whose Stato is "Visibile" are offered.
        cmdSelezioneArticoloTaglia.Parameters("@StatoArticolo").Value = "Visibile"

        Dim frmSelezione As New SelectDialog(cmdSelezioneArticoloTaglia, VisibleColsArticoloTaglia, False, Nothing, CFGManager.BeepSuRichiestaTagliaColore, False, True)
        frmSelezione.ShowDialog(Me)

        If frmSelezione.DialogResult = System.Windows.Forms.DialogResult.OK Then
            Return frmSelezione.TagliaArticoloSelezionato
        Else
            ' A cancelled dialog returns Nothing, which callers must handle.
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' This reuses the command held in the field, so that command must already exist before this
    ''' runs.
    ''' </summary>
    Private Function selezionacolore(ByVal articolo As String, ByVal taglia As String) As String
        'seleziona griglia (tabella articoli)
        Me.cmdSelezioneArticoloTagliaColore.CommandText = "SELECT Articolo.Articolo, Articolo.Descrizione, tblTaglia.Descrizione AS Taglia, tblColore.Descrizione AS Colore " & _
                "FROM Articolo LEFT OUTER JOIN " & _
                "tblTaglia ON tblTaglia.Codice = Articolo.Taglia LEFT OUTER JOIN " & _
                "tblColore ON Articolo.Colore = tblColore.Codice " & _
                "WHERE (Articolo.Articolo = @Articolo AND Articolo.Taglia = @Taglia AND Stato = @StatoArticolo ) " & _
                " GROUP BY Articolo.Articolo, Articolo.Descrizione, tblTaglia.Descrizione , tblColore.Descrizione , tblTaglia.Sequenza,tblColore.Sequenza " & _
                " ORDER BY tblTaglia.Sequenza, tblColore.Sequenza "
        Me.cmdSelezioneArticoloTagliaColore.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", MyCastDB.tipiDati.Testo, 50))
        Me.cmdSelezioneArticoloTagliaColore.Parameters.Add(MyCastDB.NuovoParametro("@Taglia", MyCastDB.tipiDati.Testo, 10))
        Me.cmdSelezioneArticoloTagliaColore.Parameters.Add(MyCastDB.NuovoParametro("@StatoArticolo", MyCastDB.tipiDati.Testo, 10))
        Me.cmdSelezioneArticoloTagliaColore.Parameters("@Articolo").Value = articolo
        Me.cmdSelezioneArticoloTagliaColore.Parameters("@Taglia").Value = taglia
        Me.cmdSelezioneArticoloTagliaColore.Parameters("@StatoArticolo").Value = "Visibile"

        Dim frmSelezione As New SelectDialog(cmdSelezioneArticoloTagliaColore, VisibleColsArticoloTagliaColore, False, Nothing, CFGManager.BeepSuRichiestaTagliaColore, False, True)
        frmSelezione.ShowDialog(Me)

        If frmSelezione.DialogResult = System.Windows.Forms.DialogResult.OK Then
            Return frmSelezione.ColoreArticoloSelezionato
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Any exception while setting the date is discarded without a message.
    ''' </summary>
    Private Sub DataDocumentoCalendarCombo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If DOCTBindingSource.Current IsNot Nothing Then
                DirectCast(Me.DOCTBindingSource.Current, DocumentiT).DataDocumento = DataDocumentoCalendarCombo.Value
            Else
                ' When no document is current, the chosen date is not stored anywhere.
                frmMsgBox.MostraMessaggio("Per inserire un nuovo documento premere il pulsante 'Nuovo - F1'", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnAdattaLarghezza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        gridRighe.AutoSizeColumns()
    End Sub

    ''' <summary>
    ''' Recomputes the totals from every data row. For example, rows of 2 × 10.50 and 3 × 4.00 give
    ''' a quantity of 5 and a cost of 33.00.
    ''' </summary>
    Private Sub RicalcolaTotaliDocumento()
        Try
            Dim totPrz As Decimal = 0
            Dim totQta As Integer = 0
            Dim qtaTemp As Integer

            For Each row As Janus.Windows.GridEX.GridEXRow In gridRighe.GetDataRows

                ' A Quantita or Costo cell that cannot be converted, such as DBNull, throws here.
                ' Both totals then show "--" rather than a partial sum.
                qtaTemp = CInt(row.Cells("Quantita").Value)

                totQta += qtaTemp

                totPrz += qtaTemp * CDec(row.Cells("Costo").Value)

            Next
            ' The group separator comes from the current culture, so 1234 may show as "1,234" or
            ' "1.234".
            txtTotQta.Text = totQta.ToString("#,##0")
            txtTotPrz.Text = totPrz.ToString("#,##0.00")

        Catch ex As Exception
            txtTotQta.Text = "--"
            txtTotPrz.Text = "--"
        End Try

    End Sub

End Class
