' Records one article line into the current store inventory through a LINQ data context. The entry
' routine validates the form, then looks for an existing movement of the same article in the
' store. If it finds one it adds the quantity to that movement; otherwise it inserts a new
' movement. After a successful submit it copies the entered values to the "last inserted" display
' fields and resets the form for the next barcode. The confirm button runs the entry, and two
' other buttons reload data through visualizzaDati.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX


Partial Public Class viewInventario
    Inherits viewBase

#Region "Funzioni Gestione Inventario"
    Private Sub InseriscoRigaInventario()
        ' Nothing is recorded unless ControllaUnicoInventario returns True.
        If ControllaUnicoInventario() = True Then
            If IsNumeric(txtQuantita.Text) = False Then
                frmMsgBox.MostraMessaggio("Immettere un valore valido per la quantità.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                Exit Sub
            End If
            Dim tmpQta As Integer = txtQuantita.Text
            ' A quantity of zero counts as one, so confirming with 0 still records a single piece.
            If tmpQta = 0 Then
                tmpQta = 1
            End If
            If txtCodice.Text = "" Or cmbTaglia.Text = "" Or cmbColore.Text = "" Or txtAnno.Text = "" Or cmbStagione.Text = "" Then
                frmMsgBox.MostraMessaggio("Inserire tutti i campi Codice Taglia Colore Anno Stagione ", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                Exit Sub
            End If
            ' A numeric year is compared as stored, padded: "5" finds "05".
            Dim annoPad As String = txtAnno.Text
            If IsNumeric(txtAnno.Text) Then annoPad = String.Format("{0:00}", CInt(txtAnno.Text))
            Dim movTrovato As DBMovimentiInventario
            DB = Nothing
            ' A fresh context for each entry means the lookup and the submit work on current rows,
            ' and no pending changes from an earlier entry are carried into this submit.
            DB = New InventariDataContext

            ' With an article ID, the match uses only the ID and the store. Otherwise it uses
            ' code, size, colour, padded year and season within the store.
            If txtIdArticolo.Text <> "" Then
                movTrovato = (From mov In DB.DBMovimentiInventario
                        Where (mov.IDArticolo = txtIdArticolo.Text) And (mov.IDNegozio = IDNegozio)
                        Select mov).FirstOrDefault
            Else
                If txtAnno.Text = "" OrElse cmbStagione.Text = "" Then
                    movTrovato = (From mov In DB.DBMovimentiInventario
                        Where (mov.Codice = txtCodice.Text) And (mov.TG = CStr(cmbTaglia.Value)) And (mov.CL = CStr(cmbColore.Value)) And (mov.IDNegozio = IDNegozio)
                        Select mov).FirstOrDefault
                Else
                    movTrovato = (From mov In DB.DBMovimentiInventario
                        Where mov.Codice = txtCodice.Text And mov.TG = CStr(cmbTaglia.Value) And mov.CL = CStr(cmbColore.Value) And mov.Anno = annoPad And mov.Stagione = CStr(cmbStagione.Value) And mov.IDNegozio = IDNegozio
                        Select mov).FirstOrDefault
                End If
            End If

            ' Year and price are validated only when a new row is created; an existing row only
            ' has its quantity increased.
            If movTrovato Is Nothing Then
                If IsNumeric(txtAnno.Text) = False Then
                    frmMsgBox.MostraMessaggio("Immettere un valore valido per l'anno.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                    Exit Sub
                End If
                If IsNumeric(txtPrezzo.Text) = False Then
                    frmMsgBox.MostraMessaggio("Immettere un valore valido per il prezzo.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                    Exit Sub
                End If
                Dim movtmp As New DBMovimentiInventario
                movtmp.IDNegozio = IDNegozio
                movtmp.IDInventario = NumeroInventario
                ' The inventory date and the note are joined with a tab into one field.
                movtmp.DescInv = DataInventario & vbTab & Note
                movtmp.IDArticolo = txtIdArticolo.Text
                movtmp.BarCode = txtBarCode.Text
                movtmp.Codice = txtCodice.Text
                movtmp.TG = cmbTaglia.Value
                movtmp.CL = cmbColore.Value
                ' The year is stored as two digits, for example 5 becomes "05", the same padding
                ' the lookup uses.
                movtmp.Anno = String.Format("{0:00}", CInt(txtAnno.Text))
                movtmp.Stagione = cmbStagione.Value
                movtmp.Descrizione = txtDescrizione.Text
                movtmp.Prezzo = CDec(txtPrezzo.Text)
                movtmp.Quantita = tmpQta
                movtmp.GiacenzaInData = 0

                ' New rows are marked "NEW" in SyncCS.
                movtmp.SyncCS = "NEW"
                DB.DBMovimentiInventario.InsertOnSubmit(movtmp)
                Try
                    DB.SubmitChanges()
                    ' The display is updated only after a successful submit; on failure the error
                    ' is shown and the form keeps its values so the entry can be retried.
                    aggiornaUltimoInserito()
                Catch ex As Exception
                    frmDorvoRio.segnalaErrore("Errore:" & ex.Message)
                    Exit Sub
                End Try
            Else
                ' The quantity accumulates, for example 3 stored plus 2 entered gives 5; the
                ' context tracks the change, so SubmitChanges writes it as an update.
                movTrovato.Quantita += tmpQta
                Try
                    DB.SubmitChanges()
                    aggiornaUltimoInserito()
                Catch ex As Exception
                    frmDorvoRio.segnalaErrore("Errore:" & ex.Message)
                    Exit Sub
                End Try
            End If
            ' On success it beeps, clears the fields, sets price to "0.00" and quantity to "1",
            ' and selects the barcode box for the next scan.
            Console.Beep(440, 200)
            txtBarCode.Text = ""
            txtCodice.Text = ""
            cmbTaglia.Value = Nothing
            cmbColore.Value = Nothing
            txtAnno.Text = ""
            cmbStagione.Value = Nothing
            txtDescrizione.Text = ""
            txtPrezzo.Text = "0.00"
            ' This shows the quantity actually recorded, replacing the text copied by
            ' aggiornaUltimoInserito, so an entered 0 is shown as 1.
            txtViewQta.Text = CStr(tmpQta)
            txtQuantita.Text = "1"
            txtIdArticolo.Text = ""
            txtBarCode.Focus()
            txtBarCode.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Reads the form's current values, so it must run before the form is cleared.
    ''' </summary>
    Private Sub aggiornaUltimoInserito()
        txtViewCodice.Text = txtCodice.Text
        txtViewDescrizione.Text = txtDescrizione.Text
        txtViewAnno.Text = txtAnno.Text
        txtViewStagione.Text = cmbStagione.Text
        txtViewTaglia.Text = cmbTaglia.Text
        txtViewColore.Text = cmbColore.Text
        txtViewPrezzo.Text = txtPrezzo.Text
        txtViewQta.Text = txtQuantita.Text
    End Sub

#End Region

    Private Sub btnConf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConf.Click
        InseriscoRigaInventario()
    End Sub

    Private Sub UiButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UiButton1.Click, btnRicaricaTestata.Click
        ' Both buttons reload with the same store, inventory number and article code.
        visualizzaDati(1, IDNegozio, NumeroInventario, False, CodiceArticolo)
    End Sub
End Class
