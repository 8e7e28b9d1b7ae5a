' A view that lets the user pick an analysis query from a combo, shows input fields for that
' query's parameters, runs it into a grid and exports the grid to an Excel file. On load, the
' filter fields are hidden and the combo is filled with the DesvarManager entries for
' "QryAnalisi". Choosing an entry reads its "QryParametri" entries, whose Note text sets up the
' date or text filter. With no parameters the query runs at once; otherwise it runs when the apply
' button is pressed. ApplicaQuery decides which parameters to bind from the filter fields'
' visibility and takes their names from the Tag values.
Imports System.Data.Common
Imports System.IO
Imports DorvoRio.fendalia.common

Public Class viewAnalisiGriglia
    Inherits DorvoRio.viewBase

    Private Sub viewAnalisiGriglia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(CType(Me, Control), True)
        ' The handler removes itself in VistaCaricata once a matching view name arrives, so it
        ' acts only once per load.
        AddHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata

        ' The filter fields start hidden with empty tags until a query that has parameters is
        ' chosen.
        ResetCampiFiltro()
        CaricaCombo()
    End Sub

    Private Sub CaricaCombo()
        Dim DesvarMgr As New fendalia.common.DesvarManager
        ' Each DesVar returned becomes one combo item; its Codice keys the parameter lookup and
        ' its Value is the query passed to NuovoCommand.
        Dim translist As List(Of DesvarManager.DesVar) = DesvarMgr.leggi("QryAnalisi", "")
        cmbScelta.DataSource = translist
    End Sub

    Private Sub ResetCampiFiltro()
        filtroLblData.Text = ""
        filtroLblData.Visible = False
        filtroData.Visible = False
        filtroData.Tag = ""
        filtroLblTesto.Text = ""
        filtroLblTesto.Visible = False
        filtroTesto.Visible = False
        filtroTesto.Tag = ""
        filtroApplica.Visible = False
    End Sub

    Private Sub cmbScelta_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbScelta.SelectedIndexChanged
        Dim DesvarMgr As New fendalia.common.DesvarManager
        Dim translist As List(Of DesvarManager.DesVar) = DesvarMgr.leggi("QryParametri", CType(cmbScelta.SelectedItem.DataRow, DesvarManager.DesVar).Codice)
        ' The reset comes before the new fields are shown so the previous query's filters cannot
        ' stay visible, because ApplicaQuery binds every visible filter as a parameter.
        ResetCampiFiltro()
        If translist.Count > 0 Then
            For Each tmp As DesvarManager.DesVar In translist
                'formato = <formato>|<testo label>|<nome variabile>
                Dim tmps As String = tmp.Note
                ' A Note needs at least three parts. For example, "DATATXT|Dal giorno|dataInizio"
                ' sets the date label to "Dal giorno" and the date field's Tag to "dataInizio".
                Dim parti As List(Of String) = tmps.Split("|"c).ToList
                ' The format is matched case-insensitively. There is one date field and one text
                ' field, so a second record of the same format overwrites the first.
                Select Case parti(0).ToUpper
                    Case "DATATXT"
                        filtroLblData.Text = parti(1)
                        filtroLblData.Visible = True
                        filtroData.Visible = True
                        filtroData.Tag = parti(2)
                    Case "TESTO"
                        filtroLblTesto.Text = parti(1)
                        filtroLblTesto.Visible = True
                        filtroTesto.Visible = True
                        filtroTesto.Tag = parti(2)
                    Case Else
                        MessageBox.Show("Errore: formato non conosciuto nelle note (<formato>|<nomevariabile>|<descrizione>)", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Select
                ' The apply button appears even after an unknown format, so the user can still run
                ' the query with whatever fields were set up.
                filtroApplica.Visible = True
            Next
        Else
            ' A query with no parameter records runs as soon as it is selected.
            ApplicaQuery()
        End If
    End Sub

    Private Sub ApplicaQuery()
        Try
            Using CN As DbConnection = SQLDatabase.getNewOpenConnection
                Dim CMD As System.Data.Common.DbCommand = MyCastDB.NuovoCommand(cmbScelta.SelectedItem.Value.ToString)

                ' The Tag name is used both to create the parameter and to look it up for its
                ' value, so the two must match.
                If filtroTesto.Visible = True Then
                    CMD.Parameters.Add(MyCastDB.NuovoParametro(filtroTesto.Tag.ToString, MyCastDB.tipiDati.Testo, 50))
                    CMD.Parameters.Item(filtroTesto.Tag.ToString).Value = filtroTesto.Text
                End If
                If filtroData.Visible = True Then
                    CMD.Parameters.Add(MyCastDB.NuovoParametro(filtroData.Tag.ToString, MyCastDB.tipiDati.Data, 50))
                    CMD.Parameters.Item(filtroData.Tag.ToString).Value = filtroData.Value
                End If

                CMD.Connection = CN
                Dim DA As DbDataAdapter = MyCastDB.NuovoDataAdapter(CMD)

                Dim dt As New DataTable("Analisi")
                DA.Fill(dt)
                grdDati.DataSource = dt
                ' RetrieveStructure rebuilds the columns from the new table; the formatting loop
                ' below depends on those columns.
                grdDati.RetrieveStructure()
                grdDati.AutoSizeColumns()
                grdDati.Refresh()

                ' Decimal columns show two decimals and Int32 columns show none, both
                ' right-aligned. For example, 1234.5 is shown with two decimals and group
                ' separators according to the current culture.
                For Each col As Janus.Windows.GridEX.GridEXColumn In grdDati.RootTable.Columns
                    If col.DataTypeCode = TypeCode.Decimal Then
                        col.FormatMode = Janus.Windows.GridEX.FormatMode.Custom
                        col.FormatString = "n2"
                        col.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
                    End If
                    If col.DataTypeCode = TypeCode.Int32 Then
                        col.FormatMode = Janus.Windows.GridEX.FormatMode.Custom
                        col.FormatString = "n0"
                        col.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
                    End If
                Next

            End Using
        Catch ex As Exception
            ' Any failure, whether connection, SQL or parameters, empties the grid and shows
            ' the error message.
            grdDati.DataSource = Nothing
            frmMsgBox.MostraMessaggio("Errore: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Try
    End Sub

    Private Sub btnEsci_Click(sender As Object, e As EventArgs) Handles btnEsci.Click
        Esci()
    End Sub

    Private Sub VistaCaricata(ByVal Vista As String)
        ' A substring match, so any view name that contains this form's name triggers the handler.
        If Vista.Contains(Me.Name) Then
            RemoveHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata
            If Not Manager.CFGManager.Modalita.ToUpper = "SERVER" Then
            Else
            End If
        End If

    End Sub

    Private Sub Esci()
        frmDorvoRio.objCurrentView.UnloadObjectView()
    End Sub

    Private Sub btnSalva_Click(sender As Object, e As EventArgs) Handles btnSalva.Click
        EsportaXSLS()
    End Sub

    Private Sub EsportaXSLS()
        Try
            Dim WD As New SaveFileDialog
            WD.AddExtension = True
            WD.FileName = cmbScelta.Text
            WD.Filter = "(Excel file)|*.xls"
            WD.DefaultExt = "xls"
            WD.RestoreDirectory = True
            ' Cancelling the dialog does nothing and shows no message.
            If WD.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                Dim percorso As String = WD.FileName
                If percorso <> "" Then
                    ' FileMode.Create replaces an existing file with the same name.
                    Using myfile As New FileStream(percorso, FileMode.Create)
                        GridEXExporter1.SheetName = "Dati_" & cmbScelta.Text
                        GridEXExporter1.GridEX = grdDati
                        ' All rows are exported, including collapsed ones, with headers but
                        ' without the grid's format styles.
                        GridEXExporter1.ExportMode = Janus.Windows.GridEX.ExportMode.AllRows
                        GridEXExporter1.IncludeCollapsedRows = True
                        GridEXExporter1.IncludeHeaders = True
                        GridEXExporter1.IncludeFormatStyle = False
                        GridEXExporter1.Export(myfile)
                    End Using

                    frmMsgBox.MostraMessaggio("Esportazione avvenuta.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                Else
                    frmMsgBox.MostraMessaggio("Nessun nome inserito.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                End If
            End If
        Catch ex As Exception
            ' Unlike ApplicaQuery, the exception text is not shown here, only a fixed message.
            frmMsgBox.MostraMessaggio("Errore in fase di esportazione dei dati in excel.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The command-bar items call the same routines as the buttons, so both paths behave the same.
    ''' </summary>
    Private Sub Esci2_Click(sender As Object, e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles Esci2.Click
        Esci()
    End Sub

    Private Sub Esporta_Click(sender As Object, e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles Esporta.Click
        EsportaXSLS()
    End Sub

    Private Sub filtroApplica_Click(sender As Object, e As EventArgs) Handles filtroApplica.Click
        ApplicaQuery()
    End Sub
End Class
