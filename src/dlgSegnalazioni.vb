''' <summary>
''' Dialog that shows a grid and lets the user close it with an OK result or export the grid's rows
''' to a file they choose. Loading applies the visual style manager held by the main form. Exporting
''' asks for a path, streams the grid through the exporter and reports success or failure in a
''' message box.
''' </summary>
Public Class dlgSegnalazioni

    Private Sub dlgSegnalazioni_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnEsporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsporta.Click

        Call Esporta()

    End Sub

    Private Sub Esporta()

        Try

            Dim s As System.IO.FileStream = Nothing

            Dim SaveFileDialog1 As New SaveFileDialog

            SaveFileDialog1.Filter = "Cartella di lavoro di Excel 97-2003 (*.xls)|*.xls|Tutti i files (*.*)|*.*"
            SaveFileDialog1.FilterIndex = 0
            SaveFileDialog1.DefaultExt = "xls"
            SaveFileDialog1.AddExtension = True
            SaveFileDialog1.RestoreDirectory = True
            SaveFileDialog1.Title = "File di esportazione delle segnalazioni"

            ' If the user cancels, the stream stays Nothing, so nothing is exported and no message
            ' is shown.
            If SaveFileDialog1.ShowDialog = DialogResult.OK AndAlso SaveFileDialog1.FileName IsNot Nothing Then

                ' FileMode.Create overwrites any existing file at that path.
                s = New IO.FileStream(SaveFileDialog1.FileName, IO.FileMode.Create)

            End If

            ' Repaints the form after the save dialog closes, before a possibly long export.
            Me.Refresh()

            If s IsNot Nothing Then

                Try

                    Cursor.Current = Cursors.WaitCursor

                    Me.GridEXExporter1.GridEX = Me.GridEX1
                    ' Only the top-level table and the visible expanded rows are exported, with
                    ' their formatting but without column headers.
                    Me.GridEXExporter1.IncludeChildTables = False
                    Me.GridEXExporter1.IncludeCollapsedRows = False
                    Me.GridEXExporter1.IncludeFormatStyle = True
                    Me.GridEXExporter1.IncludeHeaders = False

                    Me.GridEXExporter1.Export(s)

                Catch ex As Exception

                    ' The inner Finally disposes the stream, then the rethrown error reaches the
                    ' outer Catch, which shows its message.
                    Throw ex

                Finally

                    s.Dispose()

                End Try

                Cursor.Current = Cursors.Default

                Call frmMsgBox.MostraMessaggio("Esportazione completata.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)

            End If

        Catch ex As Exception

            Call frmMsgBox.MostraMessaggio("Errore in esportazione segnalazioni: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)

        Finally

            ' Restores the cursor on the error path too, since the earlier reset is skipped when
            ' the export throws.
            Cursor.Current = Cursors.Default

        End Try

    End Sub

End Class
