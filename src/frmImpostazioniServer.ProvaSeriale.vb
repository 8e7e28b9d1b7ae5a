Partial Public Class frmImpostazioniServer
    Inherits System.Windows.Forms.Form

    Private Sub frmImpostazioniServer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Style comes from the shared manager on frmDorvoRio, not from this form's own
        ' VisualStyleManager1.
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        ' The stored configuration must be loaded here, before the fields are filled.
        Manager.CFGManager.caricaImpostazioni()
    End Sub

    Private Sub frmImpostazioniServer_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Fields are filled here because Shown always fires after Load, so the configuration is
        ' already loaded.
        caricaImpostazioni()
    End Sub

    Private Sub cmdSelezionaEseguibile_Click(sender As Object, e As EventArgs) Handles cmdSelezionaEseguibile.Click
        If fileEseguibileCassa.ShowDialog() = DialogResult.OK Then
            txtEseguibileCassa.Text = fileEseguibileCassa.FileName
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the weighted average cost of the article typed, or of every article when the
    ''' box is empty (PLManager.CalcolaCMP).
    ''' </summary>
    Private Sub btnCMP_Click(sender As Object, e As EventArgs) Handles btnCMP.Click
        Try
            Cursor.Current = Cursors.WaitCursor
            Manager.PLManager.CalcolaCMP(False, txtIDArticolo.Text.Trim)
            Cursor.Current = Cursors.Default
            frmMsgBox.MostraMessaggio("Costo medio ponderato ricalcolato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            frmMsgBox.MostraMessaggio("Errore nel calcolo del costo medio ponderato: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Try
    End Sub

#Region " Prova porta seriale "

    ''' <summary>
    ''' Opens SerialPort1 with the serial settings shown on the form, as the till opens its port
    ''' (frmDorvoRio.ImpostaCassa): "COM" and the port number.
    ''' </summary>
    Private Sub cmdApri_Click(sender As Object, e As EventArgs) Handles cmdApri.Click
        Try
            If SerialPort1.IsOpen Then SerialPort1.Close()
            SerialPort1.PortName = "COM" & txtCOMPorta.Text
            SerialPort1.BaudRate = CType(cmbBaudRate.SelectedItem.Value, Integer)
            SerialPort1.Parity = CType(CType(cmbParita.SelectedItem.Value, Integer), System.IO.Ports.Parity)
            SerialPort1.DataBits = CType(cmbDataBits.SelectedItem.Value, Integer)
            SerialPort1.StopBits = CType(CType(cmbBitStop.SelectedItem.Value, Integer), System.IO.Ports.StopBits)
            SerialPort1.Open()
        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore nell'apertura della porta seriale: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Try
    End Sub

    Private Sub cmdChiudi_Click(sender As Object, e As EventArgs) Handles cmdChiudi.Click
        If SerialPort1.IsOpen Then SerialPort1.Close()
    End Sub

    Private Sub btnInviaSeriale_Click(sender As Object, e As EventArgs) Handles btnInviaSeriale.Click
        Try
            SerialPort1.Write(txtScrivi.Text)
        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore nella scrittura sulla porta seriale: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Data arrive on a thread of the port, so the text is appended on the form's thread.
    ''' </summary>
    Private Sub SerialPort1_DataReceived(sender As Object, e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        Dim ricevuto As String = SerialPort1.ReadExisting()
        txtOutput.BeginInvoke(Sub() txtOutput.AppendText(ricevuto))
    End Sub
#End Region

    Private Sub UiButton4_Click(sender As Object, e As EventArgs) Handles UiButton4.Click

    End Sub

    Private Sub UiTabPage7_Click(sender As Object, e As EventArgs) Handles UiTabPage7.Click

    End Sub

    Private Sub chkEDIPOSNonChiedereTotaliInChiusura_CheckedChanged(sender As Object, e As EventArgs) Handles chkEDIPOSNonChiedereTotaliInChiusura.CheckedChanged

    End Sub


End Class
