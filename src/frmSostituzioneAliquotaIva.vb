Imports System.Data.Common
Imports DorvoRio.Manager
Imports DorvoRio.fendalia.common

''' <summary>
''' Replaces a VAT code with another one everywhere it is used: items, customers, shops, receipt
''' lines and invoice lines (the tables IvaManager.utilizzata looks at).
''' </summary>
Public Class frmSostituzioneAliquotaIva

    ''' <summary>
    ''' The table names go straight into the UPDATE text, so each name here must be a table with an
    ''' Iva column. The updates run in this order inside one transaction.
    ''' </summary>
    Private Shared ReadOnly Tabelle As String() = {"Articolo", "Cliente", "Negozio", "ScontrinoD", "FatturaD"}
    ''' <summary>
    ''' The VAT code being replaced, fixed by the constructor. Every UPDATE matches rows on it.
    ''' </summary>
    Private mCodice As String

    Public Sub New(ByVal CodiceIva As String)
        InitializeComponent()
        mCodice = CodiceIva
    End Sub

    Private Sub frmSostituzioneAliquotaIva_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        lblDa.Text = "Sostituisci l'aliquota iva '" & mCodice & "' con:"
        ' The code being replaced is left out of the list, so the user cannot pick it as its own
        ' replacement.
        For Each codice As String In IvaManager.getCodiciIva()
            If codice <> mCodice Then cmbNuova.Items.Add(codice, codice)
        Next
    End Sub

    Private Sub Sostituisci()
        If cmbNuova.SelectedValue Is Nothing Then
            frmMsgBox.MostraMessaggio("Seleziona la nuova aliquota.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Return
        End If
        Dim nuova As String = cmbNuova.SelectedValue.ToString
        ' The question opens with No as the default, so pressing Enter does not start the
        ' replacement.
        If Not frmMsgBox.MostraMessaggio("Vuoi sostituire l'aliquota '" & mCodice & "' con '" & nuova & "' in tutti gli archivi?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then Return
        Try
            Cursor.Current = Cursors.WaitCursor
            Dim righe As Integer = 0
            ' All the updates commit together or not at all. If any UPDATE throws, Complete is
            ' never reached and disposing the scope rolls the transaction back. The connection is
            ' taken inside the scope so that it can join that transaction.
            Using scope As New Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, SQLDatabase.objTO)
                Using cn As DbConnection = SQLDatabase.getNewOpenConnection
                    For Each tabella As String In Tabelle
                        ' Only the table name is concatenated. The old and new codes are passed as
                        ' parameters.
                        Dim cmd As DbCommand = MyCastDB.NuovoCommand("UPDATE " & tabella & " SET Iva = @Nuova WHERE Iva = @Vecchia", cn)
                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@Nuova", MyCastDB.tipiDati.Testo, 50))
                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@Vecchia", MyCastDB.tipiDati.Testo, 50))
                        cmd.Parameters("@Nuova").Value = nuova
                        cmd.Parameters("@Vecchia").Value = mCodice
                        ' The affected rows are added up across the tables. For example, 3 items
                        ' and 10 receipt lines give 13.
                        righe += cmd.ExecuteNonQuery()
                    Next
                End Using
                ' Complete is reached only after every table has been updated.
                scope.Complete()
            End Using
            ' The log line and the message come after the scope has been disposed, so they report
            ' a change that has already been committed.
            MyLog.UserInfo("frmSostituzioneAliquotaIva", "Aliquota iva " & mCodice & " sostituita con " & nuova & " in " & righe & " righe", Nothing)
            frmMsgBox.MostraMessaggio("Aliquota sostituita in " & righe & " righe.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            ' On failure the form stays open and nothing is committed, so the user can try again
            ' or cancel.
            MyLog.SystemError("frmSostituzioneAliquotaIva", "Errore nella sostituzione dell'aliquota iva " & mCodice, ex)
            frmMsgBox.MostraMessaggio("Errore nella sostituzione dell'aliquota: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Sostituisci()
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
