' Shows the minimum-stock items of one shop in a grid, exports that grid to an xlsx workbook, and
' writes an XML supply order from the rows that have a nonzero quantity to order. On load the shop
' combo is filled and the form subscribes to the shared view-loaded event. Picking a shop rebinds
' the grid from ScortaManager and rebuilds its columns. Both exports read whatever the last
' selection bound to the grid. The order export temporarily hides columns and then restores them.
Imports DorvoRio.Manager
Imports System.IO
Imports Janus.Windows.GridEX
Imports System.Xml

Public Class viewScortaMinima

    Private Sub viewScortaMinima_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        ' VistaCaricata removes this handler once a view name containing this form's name arrives,
        ' so it reacts only once per load.
        AddHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata
        caricaCombo()
    End Sub
    ''' <summary>
    ''' Each shop shows Descrizione and carries IDNegozio as its value. That value, as a string,
    ''' becomes the key for CaricaScorteMinime and the prefix of the order file name.
    ''' </summary>
    Private Sub CaricaCombo()
        Dim objElenco As NegoziManager = New NegoziManager
        Dim elenconegozi As List(Of NegoziManager.Negozio) = objElenco.ListaNegozi(False, False)
        For Each Negozio As NegoziManager.Negozio In elenconegozi
            cmbScelta.Items.Add(Negozio.Descrizione, Negozio.IDNegozio)
        Next
    End Sub
    ''' <summary>
    ''' Runs on every selection change and replaces the grid contents completely.
    ''' </summary>
    Private Sub cmbScelta_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbScelta.SelectedIndexChanged
        Try
            Using db = fendalia.common.SQLDatabase.getNewOpenConnection
                Dim objScorte As ScortaManager = New ScortaManager
                Dim listaScorte As List(Of ScortaManager.Scorta) = objScorte.CaricaScorteMinime(cmbScelta.SelectedValue.ToString)
                grdDati.DataSource = listaScorte
                ' RetrieveStructure regenerates the columns from the Scorta properties, so the
                ' decimal formatting below has to be applied after it on every reload.
                grdDati.RetrieveStructure()
                grdDati.AutoSizeColumns()
                grdDati.Refresh()
                For Each objC As GridEXColumn In grdDati.RootTable.Columns
                    ' Decimal columns are shown with two decimals, so a stored 3.5 displays as
                    ' 3.50.
                    If objC.DataTypeCode = TypeCode.Decimal Then
                        objC.FormatString = "0.00"
                    End If
                Next
            End Using
        Catch ex As Exception
            grdDati.DataSource = Nothing
            ' With no shop selected, SelectedValue is Nothing and ToString throws. In that case
            ' the grid is only cleared and no message is shown.
            If cmbScelta.SelectedValue IsNot Nothing Then
                frmMsgBox.MostraMessaggio("Errore in fase di caricamento delle scorte minime.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End If
        End Try
    End Sub
    Private Sub btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        Esci()
    End Sub
    Private Sub VistaCaricata(ByVal Vista As String)
        ' The check uses substring matching, not equality, so any view name that contains this
        ' form's Name matches.
        If Vista.Contains(Me.Name) Then
            RemoveHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata
            If CFGManager.Modalita.ToUpper <> "SERVER" Then
            Else
            End If
        End If
    End Sub
    ''' <summary>
    ''' Both the exit button and the Esci2 command bar item close the form through the shared
    ''' current-view object.
    ''' </summary>
    Private Sub Esci()
        frmDorvoRio.objCurrentView.UnloadObjectView()
    End Sub
    Private Sub btnSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalva.Click
        EsportaXSLS()
    End Sub
    Private Sub EsportaXSLS()
        Try
            Dim file As SaveFileDialog = New SaveFileDialog()
            file.AddExtension = True
            ' The suggested file name is the shop's display text, and the sheet name below uses
            ' the same text after "Dati_".
            file.FileName = cmbScelta.Text
            file.Filter = "(XML Excel file)|*.xlsx"
            file.DefaultExt = "xlsx"
            file.RestoreDirectory = True
            If (file.ShowDialog(Me) = DialogResult.OK) Then
                Dim fileName As String = file.FileName
                If (fileName <> "") Then
                    ' FileMode.Create overwrites an existing file. Using closes the stream before
                    ' the success message appears.
                    Using fileStream As FileStream = New FileStream(fileName, FileMode.Create)
                        GridEXExporter1.SheetName = "Dati_" & cmbScelta.Text
                        GridEXExporter1.GridEX = grdDati
                        ' AllRows together with IncludeCollapsedRows exports every row regardless
                        ' of selection. Because IncludeFormatStyle is False, the grid's display
                        ' formats such as 0.00 are not written.
                        GridEXExporter1.ExportMode = Janus.Windows.GridEX.ExportMode.AllRows
                        GridEXExporter1.IncludeCollapsedRows = True
                        GridEXExporter1.IncludeHeaders = True
                        GridEXExporter1.IncludeFormatStyle = False
                        GridEXExporter1.Export(fileStream)
                    End Using
                    frmMsgBox.MostraMessaggio("Esportazione avvenuta.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                Else
                    frmMsgBox.MostraMessaggio("Nessun nome inserito.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                End If
            End If
        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore in fase di esportazione dei dati in excel.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Try
    End Sub

    Private Sub Esci2_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles Esci2.Click
        Esci()
    End Sub

    Private Sub Esporta_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles Esporta.Click
        EsportaXSLS()
    End Sub

    Private Sub btnCreaOrdine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreaOrdine.Click
        CreaFileOrdine()
    End Sub
    Sub CreaFileOrdine()
        Try
            ' The grid selection marks the rows to export, which replaces any selection the user
            ' made. A row is selected when CInt of Ordinare is nonzero. A null value counts as 0,
            ' and CInt rounds, so 0.4 is skipped while 1.6 becomes 2 and is included.
            grdDati.SelectedItems.Clear()
            For Each riga As GridEXRow In grdDati.GetRows
                If CInt(riga.Cells("Ordinare").Value) <> 0 Then
                    grdDati.SelectedItems.Add(riga.Position)
                End If
            Next

            If grdDati.SelectedItems.Count > 0 Then
                Dim file As SaveFileDialog = New SaveFileDialog()
                file.AddExtension = True
                ' The name joins the shop value, the shop text and today's date in yyyy-MM-dd
                ' format with underscores, then adds .xml.
                file.FileName = cmbScelta.SelectedValue.ToString() & "_" & cmbScelta.Text & "_" & Now.ToString("yyyy-MM-dd") & ".xml"
                file.Filter = "(XML Excel file)|*.xml"
                file.DefaultExt = "xml"
                file.RestoreDirectory = True
                If (file.ShowDialog(Me) = DialogResult.OK) Then
                    ' Only Articolo, Descrizione, UM and Ordinare stay visible, and Ordinare is
                    ' shown without decimals. The XML below reads cells by name, so this affects
                    ' only what the grid displays.
                    For Each Col As GridEXColumn In grdDati.RootTable.Columns
                        Select Case Col.DataMember
                            Case "Articolo"
                                Col.Visible = True
                            Case "Descrizione"
                                Col.Visible = True
                            Case "UM"
                                Col.Visible = True
                            Case "Ordinare"
                                Col.Visible = True
                                Col.FormatString = "n0"
                            Case Else
                                Col.Visible = False
                        End Select
                    Next
                    ' Builds a supplyList root element holding one supply element per selected
                    ' row, with attributes artId, artDesc, UM and qty.
                    Dim xmlDoc As XmlDocument = New XmlDocument
                    Dim xmlDeclaration As XmlDeclaration = xmlDoc.CreateXmlDeclaration("1.0", "UTF-8", Nothing)
                    Dim xmlSL As XmlNode = xmlDoc.CreateElement("supplyList")
                    For Each riga As GridEXRow In grdDati.GetRows
                        If riga.Selected Then
                            Dim xmlSP As XmlNode = xmlDoc.CreateElement("supply")
                            Dim xmlAt As XmlAttribute = xmlDoc.CreateAttribute("artId")
                            xmlAt.AppendChild(xmlDoc.CreateTextNode(CStr(riga.Cells("Articolo").Value)))
                            xmlSP.Attributes.Append(xmlAt)
                            xmlAt = xmlDoc.CreateAttribute("artDesc")
                            xmlAt.AppendChild(xmlDoc.CreateTextNode(CStr(riga.Cells("Descrizione").Value)))
                            xmlSP.Attributes.Append(xmlAt)
                            xmlAt = xmlDoc.CreateAttribute("UM")
                            xmlAt.AppendChild(xmlDoc.CreateTextNode(CStr(riga.Cells("UM").Value)))
                            xmlSP.Attributes.Append(xmlAt)
                            xmlAt = xmlDoc.CreateAttribute("qty")
                            ' The quantity text gets a literal ",00" appended, so an Ordinare
                            ' value of 12 is written as "12,00".
                            xmlAt.AppendChild(xmlDoc.CreateTextNode(CStr(riga.Cells("Ordinare").Value) & ",00"))
                            xmlSP.Attributes.Append(xmlAt)
                            xmlSL.AppendChild(xmlSP)
                        End If
                    Next
                    xmlDoc.AppendChild(xmlSL)
                    ' The declaration is inserted after the root is appended, placing it ahead of
                    ' supplyList as the document's first node.
                    xmlDoc.InsertBefore(xmlDeclaration, xmlSL)
                    Dim fileName As String = file.FileName
                    If (fileName <> "") Then
                        xmlDoc.Save(fileName)
                        frmMsgBox.MostraMessaggio("Esportazione avvenuta.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                    Else
                        frmMsgBox.MostraMessaggio("Nessun nome inserito.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                    End If
                End If
                ' Runs whether the dialog was confirmed or cancelled. It shows every column again
                ' and reapplies 0.00 to decimal columns, which also replaces the n0 format set on
                ' Ordinare if that column is decimal.
                For Each Col As GridEXColumn In grdDati.RootTable.Columns
                    Col.Visible = True
                    If Col.DataTypeCode = TypeCode.Decimal Then
                        Col.FormatString = "0.00"
                    End If
                Next
            Else
                ' Reached when no row has a nonzero Ordinare after rounding, including when the
                ' grid is empty.
                frmMsgBox.MostraMessaggio("Nessuna riga con Quantità maggiore di 0 da esportare.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End If
        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore in fase di esportazione dei dati in excel.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Try
    End Sub
End Class
