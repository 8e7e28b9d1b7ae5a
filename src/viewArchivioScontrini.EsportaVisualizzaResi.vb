' Exports the receipt archive grid to an Excel 97-2003 file and shows the returns linked to a
' selected receipt, both as private helpers of viewArchivioScontrini. Esporta asks for a target
' file, temporarily shows the classification columns that configuration allows on either the root
' table or its first child table, exports through GridEXExporter1, and then hides those columns
' again. VisualizzaResiAssociati takes the header row behind the current grid row, works out the
' original receipt and closing numbers, and lists the matching return lines from the database in a
' SelectDialog. Errors in either method are shown to the user or logged rather than passed on.
Imports DorvoRio.fendalia.common


Imports system.io
Imports janus.windows.gridex.export
Imports janus.Windows.GridEX


Partial Public Class viewArchivioScontrini
    Inherits DorvoRio.viewBase

#Region "Esporta"

    Private Sub Esporta()
        Dim objEXP As SaveFileDialog
        Dim fStream As FileStream = Nothing

        Try
            objEXP = New SaveFileDialog
            objEXP.Filter = "Cartella di lavoro di Excel 97-2003 (*.xls)|*.xls|Tutti i files (*.*)|*.*"
            objEXP.FilterIndex = 0
            objEXP.DefaultExt = "xls"
            objEXP.AddExtension = True
            objEXP.RestoreDirectory = True
            objEXP.Title = "File di esportazione dei dati di archivio Scontrino"

            ' The file is created, or truncated if it exists, only when the user confirms with OK;
            ' on cancel fStream stays Nothing and the export is skipped without any message.
            If objEXP.ShowDialog() = DialogResult.OK AndAlso Not objEXP.FileName Is Nothing Then
                fStream = New FileStream(objEXP.FileName, FileMode.Create)
            End If


            ' Repaints the form once the dialog has closed, before the possibly long export
            ' begins.
            Refresh()

            If Not fStream Is Nothing Then

                Try
                    Cursor.Current = Cursors.WaitCursor

                    ' chkSoloRighe decides which table carries the classification columns: the
                    ' root table when it is checked, otherwise the first child table. Marchio is
                    ' always shown, while each of the other columns follows its Disabilita flag in
                    ' configuration.
                    If chkSoloRighe.Checked Then
                        Me.gridArchivio.RootTable.Columns("Marchio").Visible = True
                        Me.gridArchivio.RootTable.Columns("Reparto").Visible = Not Manager.CFGManager.DisabilitaReparto
                        Me.gridArchivio.RootTable.Columns("Gruppo").Visible = Not Manager.CFGManager.DisabilitaGruppo
                        Me.gridArchivio.RootTable.Columns("Famiglia").Visible = Not Manager.CFGManager.DisabilitaFamiglia
                        Me.gridArchivio.RootTable.Columns("Sesso").Visible = Not Manager.CFGManager.DisabilitaSesso
                        Me.gridArchivio.RootTable.Columns("Tipologia").Visible = Not Manager.CFGManager.DisabilitaTipologia

                    Else
                        Me.gridArchivio.RootTable.ChildTables(0).Columns("Marchio").Visible = True
                        Me.gridArchivio.RootTable.ChildTables(0).Columns("Reparto").Visible = Not Manager.CFGManager.DisabilitaReparto
                        Me.gridArchivio.RootTable.ChildTables(0).Columns("Gruppo").Visible = Not Manager.CFGManager.DisabilitaGruppo
                        Me.gridArchivio.RootTable.ChildTables(0).Columns("Famiglia").Visible = Not Manager.CFGManager.DisabilitaFamiglia
                        Me.gridArchivio.RootTable.ChildTables(0).Columns("Sesso").Visible = Not Manager.CFGManager.DisabilitaSesso
                        Me.gridArchivio.RootTable.ChildTables(0).Columns("Tipologia").Visible = Not Manager.CFGManager.DisabilitaTipologia

                    End If

                    GridEXExporter1.GridEX = gridArchivio
                    ' Child rows go into the file only when chkEsportaRighe is checked; collapsed
                    ' rows are included so that the result does not depend on what is expanded on
                    ' screen.
                    GridEXExporter1.IncludeChildTables = chkEsportaRighe.Checked
                    GridEXExporter1.IncludeCollapsedRows = True
                    GridEXExporter1.IncludeFormatStyle = True
                    GridEXExporter1.IncludeHeaders = True
                    GridEXExporter1.Export(fStream)


                Catch ex As Exception
                    ' The rethrow sends the failure to the outer handler, which shows the error
                    ' message, while the Finally below still runs first.
                    Throw ex
                Finally
                    ' The stream is closed even after a failed export, and the columns shown above
                    ' are hidden again. chkSoloRighe is read again here, so it picks the same
                    ' table as before only if the checkbox has not changed in the meantime.
                    fStream.Dispose()
                    If chkSoloRighe.Checked Then
                        Me.gridArchivio.RootTable.Columns("Marchio").Visible = False
                        Me.gridArchivio.RootTable.Columns("Reparto").Visible = False
                        Me.gridArchivio.RootTable.Columns("Gruppo").Visible = False
                        Me.gridArchivio.RootTable.Columns("Famiglia").Visible = False
                        Me.gridArchivio.RootTable.Columns("Sesso").Visible = False
                        Me.gridArchivio.RootTable.Columns("Tipologia").Visible = False
                    Else
                        Me.gridArchivio.RootTable.ChildTables(0).Columns("Marchio").Visible = False
                        Me.gridArchivio.RootTable.ChildTables(0).Columns("Reparto").Visible = False
                        Me.gridArchivio.RootTable.ChildTables(0).Columns("Gruppo").Visible = False
                        Me.gridArchivio.RootTable.ChildTables(0).Columns("Famiglia").Visible = False
                        Me.gridArchivio.RootTable.ChildTables(0).Columns("Sesso").Visible = False
                        Me.gridArchivio.RootTable.ChildTables(0).Columns("Tipologia").Visible = False
                    End If
                   
                End Try

                Cursor.Current = Cursors.Default


                ' Reached only after a successful export, so the confirmation appears only when a
                ' file was written.
                frmMsgBox.MostraMessaggio("Esportazione completata.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End If

        Catch ex As System.Exception
            ' Reports any failure, including one from opening the file, in a message box instead
            ' of letting it leave the method.
            frmMsgBox.MostraMessaggio("Errore in esportazione dati: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub

#End Region

#Region "VisualizzaResi"

    Private Sub VisualizzaResiAssociati()

        ' Nothing happens when the grid has no current row.
        If Not (Me.gridArchivio.GetRow() Is Nothing) Then
            Try
                Dim idscontrinoserver As Integer = 0
                Dim NumScontrinoFiscaleOrigine As Integer = 0
                Dim NumChiusuraScontrinoFiscaleOrigine As Integer
                Dim RigaScontrino As GridEXRow = Nothing

                ' Returns are looked up from the receipt header, so a selected detail row in the
                ' first child table is replaced by its parent header row.
                If (Me.gridArchivio.GetRow().Table Is Me.gridArchivio.RootTable) Then
                    RigaScontrino = Me.gridArchivio.GetRow()
                ElseIf (Me.gridArchivio.GetRow().Table Is Me.gridArchivio.RootTable.ChildTables(0)) Then
                    RigaScontrino = Me.gridArchivio.GetRow().Parent
                End If

                NumScontrinoFiscaleOrigine = CInt(RigaScontrino.Cells("NumeroScontrinoFiscale").Value)
                idscontrinoserver = CInt(RigaScontrino.Cells("IDScontrinoTServer").Value)

                Dim strNote As String = RigaScontrino.Cells("Note").Value

                ' With no braces in Note, the closing number is the one the register gave the
                ' receipt (ScontrinoT.Chiusura).
                If InStr(strNote, "{", CompareMethod.Binary) > 0 And InStr(strNote, "}", CompareMethod.Binary) > 0 Then
                    ' InStr is 1-based and Substring is 0-based, so the text between the braces is
                    ' cut out. For Note "abc{123}x", "{" is at 4 and "}" is at 8, which gives
                    ' Substring(4, 3) = "123".
                    strNote = strNote.Substring(InStr(strNote, "{", CompareMethod.Binary), InStr(strNote, "}", CompareMethod.Binary) - InStr(strNote, "{", CompareMethod.Binary) - 1)

                    NumChiusuraScontrinoFiscaleOrigine = CType(strNote, Integer)
                Else
                    ' Loads the receipt by its server id to read the closing number that is stored
                    ' with it.
                    NumChiusuraScontrinoFiscaleOrigine = New Manager.ScontrinoManager.Scontrino(idscontrinoserver, New List(Of Threading.Thread), True, True).NumeroChiusura
                End If

                ' Joins the return data to its detail line, header and article, and keeps only the
                ' returns whose original closing and receipt numbers match this receipt. IDReso is
                ' the register receipt number minus one.
                Dim strSql = "select t.Data, t.NumeroScontrinoCassa -1 as IDReso, d.Importo, articolo.Articolo, articolo.Descrizione, articolo.Taglia, articolo.Colore from  [ScontrinoD_DatiReso] as Reso inner join ScontrinoD  as D on reso.IDScontrinoDServer=D.IDScontrinoDServer  inner join ScontrinoT as T on D.IDScontrinoTServer=T.IDScontrinoTServer  inner join articolo on d.IDArticolo= Articolo.IDArticolo  where NumChiusuraScOrigine = " & NumChiusuraScontrinoFiscaleOrigine & " And NumeroScOrigine = " & NumScontrinoFiscaleOrigine & "  "

                Using conn = fendalia.common.SQLDatabase.getNewOpenConnection()
                    Dim cmdSelect = MyCastDB.NuovoCommand(strSql, conn)
                    cmdSelect.CommandTimeout = Manager.CFGManager.RptTimeoutComandoSql

                    ' One visibility flag for each of the seven columns that the query selects.
                    Dim ColVisibili() As Boolean = {True, True, True, True, True, True, True}
                    Dim dlgSel = New SelectDialog(cmdSelect, ColVisibili, False, "", False, False, False)
                    ' The dialog is modal, so the connection from the Using block stays open until
                    ' the user closes it.
                    dlgSel.ShowDialog(Me)
                End Using
                

            Catch ex As Exception
                ' Failures are logged and frmDorvoRio.SCSel is cleared, with no message shown to
                ' the user.
                MyLog.SystemError("viewArchivioSC", "Errore in seleziona scontrini", ex)
                frmDorvoRio.SCSel = Nothing
            End Try


        End If


    End Sub

#End Region

End Class
