' Edits invoice counters, one per shop and year, in a Janus GridEX bound to a typed dataset. The
' optional customer ID and shop ID given to the constructor set the scope. The Load handler fills
' the shop dropdown, picks one of three table adapter queries from that scope and sets defaults
' for new rows. Grid events copy the shop's customer into the row, reject rows that lack a shop or
' year or repeat a loaded shop-year pair, and move focus after an insert. OK writes pending
' changes back through the adapter, while Cancel discards them after confirmation.
Imports Janus.Windows.GridEX
Imports DorvoRio.Manager
Imports DorvoRio.fendalia.common

Public Class frmContatoreFatture
    ''' <summary>
    ''' Scope, set only in the constructor before Load runs; 0 and an empty string mean no filter.
    ''' </summary>
    Private mIDCliente As Integer
    Private mIDNegozio As String

    Private Sub frmContatoreFatture_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        ' Reads mIDCliente, so when a customer is set only that customer's shops are offered.
        Call CaricaNegozi()
        grdContatoreFatture.RootTable.Columns("Anno").DefaultValue = Year(Now)
        grdContatoreFatture.RootTable.Columns("Progressivo").DefaultValue = 0
        grdContatoreFatture.RootTable.Columns("Prefisso").DefaultValue = ""
        grdContatoreFatture.RootTable.Columns("Lunghezza").DefaultValue = 0
        ' These audit defaults are evaluated once here, so every new row gets the current user's
        ' name and the form's load time, not the insert time.
        grdContatoreFatture.RootTable.Columns("UserIns").DefaultValue = CurrentUser.GetInstance.Nome
        grdContatoreFatture.RootTable.Columns("DataIns").DefaultValue = Now
        grdContatoreFatture.RootTable.Columns("UserMod").DefaultValue = CurrentUser.GetInstance.Nome
        grdContatoreFatture.RootTable.Columns("DataMod").DefaultValue = Now
        ' Both unset loads every row, customer only filters by customer, and any other case
        ' filters by customer and shop; a shop with customer 0 falls into the last branch and
        ' passes 0.
        If mIDCliente = 0 AndAlso mIDNegozio = "" Then
            Me.ContatoreFattureTableAdapter.FillByAll(Me.ContatoreFattureDataSet.ContatoreFatture)
        ElseIf mIDCliente > 0 AndAlso mIDNegozio = "" Then
            Me.ContatoreFattureTableAdapter.FillBy(Me.ContatoreFattureDataSet.ContatoreFatture, mIDCliente)
            grdContatoreFatture.RootTable.Columns("IDCliente").DefaultValue = mIDCliente
        Else
            Me.ContatoreFattureTableAdapter.Fill(Me.ContatoreFattureDataSet.ContatoreFatture, mIDCliente, mIDNegozio)
            grdContatoreFatture.RootTable.Columns("IDNegozio").Visible = False
            grdContatoreFatture.RootTable.Columns("IDCliente").DefaultValue = mIDCliente
            grdContatoreFatture.RootTable.Columns("IDNegozio").DefaultValue = mIDNegozio
            'LEGGI ULTIMO
            If Me.ContatoreFattureDataSet.ContatoreFatture.Count > 0 Then
                ' The last row in table order is taken as the latest, and the next year is
                ' proposed from it. For example, Anno N gives a default of N + 1, with Progressivo
                ' reset to 0 and Prefisso and Lunghezza carried over.
                Dim ultima As DataRow = Me.ContatoreFattureDataSet.ContatoreFatture.Rows(Me.ContatoreFattureDataSet.ContatoreFatture.Count - 1)
                grdContatoreFatture.RootTable.Columns("Anno").DefaultValue = CInt(ultima("Anno")) + 1
                grdContatoreFatture.RootTable.Columns("Progressivo").DefaultValue = 0
                grdContatoreFatture.RootTable.Columns("Prefisso").DefaultValue = CStr(If(ultima.IsNull("Prefisso"), "", ultima("Prefisso")))
                ' A null length goes through "0", so CInt yields 0.
                grdContatoreFatture.RootTable.Columns("Lunghezza").DefaultValue = CInt(If(ultima.IsNull("Lunghezza"), "0", ultima("Lunghezza")))
            End If
        End If

    End Sub

    Public Sub New(Optional ByVal IDCliente As Integer = 0, Optional ByVal IDNegozio As String = "")
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call. 
        mIDCliente = IDCliente
        mIDNegozio = IDNegozio

    End Sub

    ''' <summary>
    ''' Returns False and leaves the changes in place when the update throws, so the form stays
    ''' open.
    ''' </summary>
    Private Function salvaContatoriFatture() As Boolean

        Try
            ' Commits the row still being edited so the adapter's Update includes it.
            Me.ContatoreFattureBindingSource.EndEdit()
            grdContatoreFatture.EditMode = EditMode.EditOn
            Me.ContatoreFattureTableAdapter.Update(Me.ContatoreFattureDataSet.ContatoreFatture)
            ' Clears HasChanges after a successful write, so Cancel closes without asking.
            Me.ContatoreFattureDataSet.AcceptChanges()
            Return True
        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore in salvataggio dati contatori:" & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Blank Progressivo and Lunghezza become 0 and a null Prefisso becomes "" before validation.
    ''' The shop is checked before the year, so only one message shows at a time.
    ''' </summary>
    Private Sub grdContatoreFatture_AddingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grdContatoreFatture.AddingRecord
        If grdContatoreFatture.GetValue("Progressivo") Is Nothing OrElse CStr(grdContatoreFatture.GetValue("Progressivo")).Trim = "" Then
            grdContatoreFatture.SetValue("Progressivo", 0)
        End If
        If grdContatoreFatture.GetValue("Prefisso") Is Nothing Then
            grdContatoreFatture.SetValue("Prefisso", "")
        End If
        If grdContatoreFatture.GetValue("Lunghezza") Is Nothing OrElse CStr(grdContatoreFatture.GetValue("Lunghezza")).Trim = "" Then
            grdContatoreFatture.SetValue("Lunghezza", 0)
        End If
        If grdContatoreFatture.GetValue("IDNegozio") Is Nothing OrElse CStr(grdContatoreFatture.GetValue("IDNegozio")).Trim = "" Then
            e.Cancel = True
            frmMsgBox.MostraMessaggio("Selezionare un Negozio.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        ElseIf grdContatoreFatture.GetValue("Anno") Is Nothing OrElse CStr(grdContatoreFatture.GetValue("Anno")).Trim = "" Then
            e.Cancel = True
            frmMsgBox.MostraMessaggio("Selezionare un Anno.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Else
            ' Single quotes are doubled so a shop ID containing one still matches literally inside
            ' the filter expression. The check only sees rows loaded into the table, which in the
            ' filtered modes are just the current scope.
            Dim cmdText As String = "IDNegozio='" & CStr(grdContatoreFatture.GetValue("IDNegozio")).Replace("'", "''") & "' AND Anno=" & CStr(grdContatoreFatture.GetValue("Anno"))
            If Me.ContatoreFattureDataSet.ContatoreFatture.Select(cmdText).Count > 0 Then
                e.Cancel = True
                frmMsgBox.MostraMessaggio("Negozio-Anno già presente.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End If
        End If

    End Sub

    Private Sub grdContatoreFatture_CellValueChanged(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles grdContatoreFatture.CellValueChanged
        Select Case e.Column.Key
            Case "IDNegozio"
                Dim mmg As New NegoziManager
                ' An unknown shop leaves IDCliente unchanged.
                Dim Negozio As NegoziManager.Negozio = mmg.leggiNegozio(CStr(grdContatoreFatture.GetValue("IDNegozio")))
                If Not Negozio Is Nothing Then
                    grdContatoreFatture.SetValue("IDCliente", Negozio.Cliente)
                End If
        End Select
    End Sub
    Private Sub grdCntFatture_RecordAdded(ByVal sender As Object, ByVal e As EventArgs) Handles grdContatoreFatture.RecordAdded
        ' With no fixed shop, focus goes to the shop column so the next row starts there.
        If mIDNegozio = "" OrElse mIDNegozio Is Nothing Then
            grdContatoreFatture.Col = grdContatoreFatture.RootTable.Columns("IDNegozio").Position
        Else
            ' With a fixed shop, each insert raises the Anno default by one, so a default of N
            ' becomes N + 1 for the following new row.
            grdContatoreFatture.RootTable.Columns("Anno").DefaultValue = CType(grdContatoreFatture.RootTable.Columns("Anno").DefaultValue, Integer) + 1
            grdContatoreFatture.Col = grdContatoreFatture.RootTable.Columns("Anno").Position

        End If
    End Sub
    Private Sub CaricaNegozi()
        Dim mmg As New NegoziManager
        Dim mmc As New ClientiManager
        Dim Negozi As List(Of NegoziManager.Negozio) = mmg.ListaNegozi(False, False)
        For Each item As NegoziManager.Negozio In Negozi
            If mIDCliente = 0 OrElse item.Cliente = mIDCliente Then
                ' Looks up each matching shop's customer so the dropdown can show its company name
                ' next to the shop.
                Dim Cliente As ClientiManager.Cliente = mmc.leggiCliente(CStr(item.Cliente))
                grdContatoreFatture.DropDowns("Negozi").AddItem(item.Cliente, Cliente.RagioneSociale, item.IDNegozio, item.Descrizione)
            End If
        Next
        mmg = Nothing
        mmc = Nothing

    End Sub
    Private Sub CaricaClienti()
        Dim mmc As New ClientiManager

        grdContatoreFatture.DropDowns("Clienti").SetDataBinding(mmc.leggiClienti(ClientiManager.TipoCliente.Cliente), "Clienti")
        mmc = Nothing
    End Sub
    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        If Me.ContatoreFattureDataSet.HasChanges() Then
            ' The dialog defaults to No; changes are rejected and the form closed only when the
            ' user confirms, otherwise it stays open.
            If frmMsgBox.MostraMessaggio("Sei sicuro di voler uscire senza salvare i dati inseriti/modificati?", _
                                         frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
                Me.ContatoreFattureDataSet.RejectChanges()
                Me.Close()
            End If
        Else
            Close()
        End If

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Closes only if the save succeeded; on failure the error was already shown and the edits
        ' remain.
        If salvaContatoriFatture() Then
            Me.Close()
        End If

    End Sub

    Private Sub grdContatoreFatture_UpdatingCell(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.UpdatingCellEventArgs) Handles grdContatoreFatture.UpdatingCell

    End Sub
End Class
