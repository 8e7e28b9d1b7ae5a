Imports DorvoRio.Manager

Partial Public Class viewArchivioScontrini

    ''' <summary>Prints the receipts shown in the grid through a preview as large as the main window.</summary>
    Private Sub StampaArchivio()
        Me.Cursor = Cursors.WaitCursor
        GridEXPrintDocument1.GridEX = gridArchivio
        GridEXPrintDocument1.DocumentName = "Stampa Scontrini"
        GridEXPrintDocument1.PrintCellBackground = False
        ' The margins and orientation come from PageSetupDialog1, which ImpostaPaginaStampa fills.
        ' So the last page setup the user confirmed also applies here.
        GridEXPrintDocument1.DefaultPageSettings = PageSetupDialog1.PageSettings
        ' Header and footer sit halfway into the top and bottom margins.
        GridEXPrintDocument1.HeaderDistance = PageSetupDialog1.PageSettings.Margins.Top \ 2
        ' Integer division. With the 50-unit margins set by ImpostaPaginaStampa, both distances
        ' are 25.
        GridEXPrintDocument1.FooterDistance = PageSetupDialog1.PageSettings.Margins.Bottom \ 2
        ' The title is written only when the header has at least 10 units of room. For example, a
        ' top margin of 18 gives 9, and PageHeaderCenter is left as it was.
        If GridEXPrintDocument1.HeaderDistance >= 10 Then
            ' The shop's code and description appear only when the shop filter is ticked and a
            ' shop is actually selected. Otherwise the generic title is used.
            If Me.checkNegozio.Checked AndAlso Not Me.cmbIDNegozio.SelectedItem Is Nothing Then
                Dim n As NegoziManager.Negozio = DirectCast(Me.cmbIDNegozio.SelectedItem, NegoziManager.Negozio)
                GridEXPrintDocument1.PageHeaderCenter = "Stampa Scontrini negozio " & n.IDNegozio & " - " & n.Descrizione
            Else
                GridEXPrintDocument1.PageHeaderCenter = "Stampa Scontrini"
            End If
            GridEXPrintDocument1.PageHeaderCenter &= " dal " & Me.cmbDataIni.Value.ToLongDateString & " al " & Me.cmbDataFine.Value.ToLongDateString
        End If
        ' The preview covers frmDorvoRio exactly and is modal to it.
        PrintPreviewDialog1.Width = frmDorvoRio.Width
        PrintPreviewDialog1.Height = frmDorvoRio.Height
        PrintPreviewDialog1.Top = frmDorvoRio.Top
        PrintPreviewDialog1.Left = frmDorvoRio.Left
        PrintPreviewDialog1.ShowDialog(frmDorvoRio)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>Page setup, from 50-unit margins in landscape each time it opens.</summary>
    Private Sub ImpostaPaginaStampa()
        PageSetupDialog1.PageSettings.Margins.Bottom = 50
        PageSetupDialog1.PageSettings.Margins.Top = 50
        PageSetupDialog1.PageSettings.Margins.Left = 50
        PageSetupDialog1.PageSettings.Margins.Right = 50
        PageSetupDialog1.PageSettings.Landscape = True
        ' Whatever the user confirms stays in PageSettings, where StampaArchivio reads it at print
        ' time.
        PageSetupDialog1.ShowDialog(frmDorvoRio)
    End Sub

End Class
