' Part of the transfers view that counts stored transfer rows by sync marker and fills a Janus
' combo box from the list DVMng reads for a code. The count opens a fresh connection on each call
' and passes every error up, while the combo loader rebinds the list and then preselects a value.
Partial Public Class viewTrasferimenti
    Inherits viewBase

    Dim WithEvents mioTR As Manager.TrasferimentoManager.Trasferimento

    Private Function SalvataggiEffettuati() As Integer
        ' Rows whose SyncCS is NULL are also left out, because the SQL comparisons against NULL do
        ' not evaluate to true.
        Dim cmdConta As Common.DbCommand = MyCastDB.NuovoCommand("SELECT COUNT(*) AS cnt FROM TrasferimentoT WHERE " & _
                 " (SyncCS <> N'SERVERELI') AND (SyncCS <> N'NEWELI') AND (SyncCS <> N'ELI')")
        Try
            ' The Using block closes the connection even when the Return inside it exits early.
            Using connection As Common.DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection()
                cmdConta.Connection = connection
                ' COUNT always yields a single row, and its Object result is converted implicitly
                ' to the Integer return type.
                Return cmdConta.ExecuteScalar()
            End Using
        Catch ex As Exception
            ' Any failure, including an unreachable database, is passed on to the caller, so an
            ' error is never mistaken for a store with no counted transfers.
            Throw
        End Try
    End Function

    Private Sub CaricaDesVar(ByVal Codice As String, ByVal combo As Janus.Windows.EditControls.UIComboBox, Optional ByVal TipoSelezionato As String = "")
        Dim lista As List(Of fendalia.common.DesvarManager.DesVar)
        Dim item As fendalia.common.DesvarManager.DesVar = Nothing

        lista = DVMng.leggi(Codice, "")

        combo.Items.Clear()
        combo.DisplayMember = "Descrizione"
        combo.ValueMember = "Codice"
        ' DisplayMember and ValueMember are set before DataSource, so the bound DesVar items show
        ' Descrizione and map their values to Codice.
        combo.DataSource = lista

        item = New fendalia.common.DesvarManager.DesVar(Codice, TipoSelezionato, TipoSelezionato, "", "")
        If Not item Is Nothing Then combo.SelectedValue = item.Codice

        item = Nothing
        lista = Nothing
    End Sub

End Class
