Imports System.Data.Common
Imports System.IO
Imports DorvoRio.Manager
Imports DorvoRio.fendalia.common

Partial Public Class viewInventario
    Inherits viewBase

    ''' <summary>
    ''' Binds the count rows of one shop and inventory number to the grid, through a fresh data
    ''' context so that grid edits are pending in DB until Applica. Vista 1 lists them in entry
    ''' order; with chkRaggruppo they are ordered as in the prints (year, season, code, colour,
    ''' size). A code limits the rows to that article code. AttivaInserimento puts the cursor in
    ''' the barcode box, ready for the first scan.
    ''' </summary>
    Private Sub visualizzaDati(ByVal Vista As Integer, ByVal IDNegozio As String, ByVal NumeroInventario As Integer, ByVal AttivaInserimento As Boolean, ByVal CodiceArticolo As String)
        Try
            Cursor.Current = Cursors.WaitCursor
            Me.Vista = Vista
            Me.CodiceArticolo = CodiceArticolo
            DB = New InventariDataContext()
            Dim righe As IQueryable(Of DBMovimentiInventario) = From mov In DB.DBMovimentiInventario Where mov.IDNegozio = IDNegozio AndAlso mov.IDInventario = NumeroInventario
            If CodiceArticolo <> "" Then righe = righe.Where(Function(mov) mov.Codice = CodiceArticolo)
            If chkEscludiStagione.Checked AndAlso cmbStagioneEsclusa.Value IsNot Nothing Then
                ' The season left out is named as in the list of seasons (year, then A as I, P as E).
                Dim annoEscluso As String = CStr(cmbStagioneEsclusa.Value).Substring(0, 2)
                Dim stagioneEsclusa As String = CStr(cmbStagioneEsclusa.Value).Substring(2)
                Dim stagioneAnagrafica As String = If(stagioneEsclusa = "I", "A", If(stagioneEsclusa = "E", "P", stagioneEsclusa))
                righe = righe.Where(Function(mov) Not (mov.Anno = annoEscluso AndAlso (mov.Stagione = stagioneEsclusa OrElse mov.Stagione = stagioneAnagrafica)))
            End If
            If chkRaggruppo.Checked Then
                righe = righe.OrderBy(Function(mov) mov.Anno).ThenBy(Function(mov) mov.Stagione).ThenBy(Function(mov) mov.Codice).ThenBy(Function(mov) mov.CL).ThenBy(Function(mov) mov.TG)
            Else
                righe = righe.OrderBy(Function(mov) mov.IDMovInv)
            End If
            DBMovimentiInventarioBindingSource.DataSource = righe
            grdMovInv.Refetch()
            If AttivaInserimento AndAlso txtBarCode.Enabled Then txtBarCode.Focus()
        Catch ex As Exception
            MyLog.SystemError("viewInventario", "Errore in visualizzazione righe inventario", ex)
            frmMsgBox.MostraMessaggio("Errore nella lettura delle righe di inventario: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Fills grdStagioni with the seasons of the article register, as year plus season letter
    ''' (A read as I, P as E) in the second column, the key ricalcolaGiacenza excludes.
    ''' </summary>
    Private Sub caricaStagioniArticoli()
        Dim cmd As DbCommand = MyCastDB.NuovoCommand("SELECT COUNT(*) AS Articoli, Anno + (CASE Stagione WHEN 'A' THEN 'I' WHEN 'P' THEN 'E' ELSE Stagione END) AS Stagione " &
                                                     "FROM Articolo WHERE Anno<>'00' AND Anno<>'CC' " &
                                                     "GROUP BY Anno + (CASE Stagione WHEN 'A' THEN 'I' WHEN 'P' THEN 'E' ELSE Stagione END) ORDER BY Stagione DESC")
        Dim stagioni As New DataTable("Stagioni")
        Try
            Using cnn As DbConnection = SQLDatabase.getNewOpenConnection
                cmd.Connection = cnn
                MyCastDB.NuovoDataAdapter(cmd).Fill(stagioni)
            End Using
            grdStagioni.DataSource = stagioni
            ' The same seasons for 'Escludi articoli della stagione', shown as they are named.
            Dim stagioniEscluse As DataTable = stagioni.Copy()
            stagioniEscluse.Columns.Add("Collezione", GetType(String), "Stagione")
            cmbStagioneEsclusa.DataSource = stagioniEscluse
        Catch ex As Exception
            MyLog.SystemError("viewInventario", "Errore in caricamento lista stagioni anagrafica", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the count files of the handheld (code or barcode, quantity) into the open inventory.
    ''' The quantities of one article are summed first; the article's row then gets them added
    ''' (Somma), taken off (Storna) or in place of the counted quantity. Unknown codes are logged.
    ''' </summary>
    Private Sub ImportaFileInventario()
        If Not ControllaUnicoInventario() Then Exit Sub
        Dim files As List(Of String) = frmDorvoRio.ScegliFiles(FilesManager.TipoFile.Inventario)
        If files Is Nothing OrElse files.Count = 0 Then Exit Sub
        ControllaModifichePendenti()
        Dim nonTrovati As New List(Of String)
        Try
            Cursor.Current = Cursors.WaitCursor
            DB = New InventariDataContext()
            For Each nomeFile As String In files
                Dim letti = (From a In New Griglia2File(nomeFile).AvviaProceduraImport(True, nonTrovati)
                             Group a By a.IdArticolo Into Quantita = Sum(a.Quantita) Select IdArticolo, Quantita).ToList
                Dim n As Integer = 0
                For Each art In letti
                    n += 1
                    RaiseEvent CaricamentoInCorso(n, letti.Count)
                    Dim idArticolo As String = art.IdArticolo
                    Dim mov As DBMovimentiInventario = (From m In DB.DBMovimentiInventario Where m.IDArticolo = idArticolo AndAlso m.IDNegozio = IDNegozio).FirstOrDefault
                    If mov Is Nothing Then
                        Dim a As New ArticoliManager.Articolo(idArticolo)
                        mov = New DBMovimentiInventario With {.IDNegozio = IDNegozio, .IDInventario = NumeroInventario, .DescInv = DataInventario & vbTab & Note,
                            .IDArticolo = idArticolo, .BarCode = a.Barcode, .Codice = a.Articolo, .TG = a.Taglia, .CL = a.Colore, .Anno = a.Anno, .Stagione = a.Stagione,
                            .Descrizione = a.Descrizione, .Prezzo = a.Prezzo(IDNegozio, Nothing), .Quantita = 0, .GiacenzaInData = 0, .SyncCS = "NEW"}
                        DB.DBMovimentiInventario.InsertOnSubmit(mov)
                    End If
                    If chkSommaQtaImportate.Checked Then
                        mov.Quantita = mov.Quantita.GetValueOrDefault + CInt(art.Quantita)
                    ElseIf chkStornaQtaImportate.Checked Then
                        mov.Quantita = mov.Quantita.GetValueOrDefault - CInt(art.Quantita)
                    Else
                        mov.Quantita = CInt(art.Quantita)
                    End If
                Next
                DB.SubmitChanges()
            Next
            If nonTrovati.Count > 0 Then
                MyLog.UserError("viewInventario", "Import file inventario: righe non riconosciute: " & String.Join(";", nonTrovati.ToArray), Nothing)
                frmMsgBox.MostraMessaggio("ATTENZIONE: " & nonTrovati.Count & " righe non riconosciute (vedere la tab Messaggi).", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End If
            visualizzaDati(1, IDNegozio, NumeroInventario, False, CodiceArticolo)
            RaiseEvent CaricamentoCompletato()
        Catch ex As Exception
            MyLog.SystemError("viewInventario", "Errore in importazione file inventario", ex)
            frmMsgBox.MostraMessaggio("Errore nell'importazione del file inventario: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The folder to write to: the configured one, or the one the user picks when asked to or when
    ''' none is configured. Empty when the choice is cancelled.
    ''' </summary>
    Private Function cartellaEsportazione(ByVal cartella As String, ByVal chiedi As Boolean) As String
        If chiedi OrElse cartella Is Nothing OrElse cartella = "" Then
            Using dlg As New FolderBrowserDialog
                dlg.SelectedPath = cartella
                If dlg.ShowDialog(frmDorvoRio) <> DialogResult.OK Then Return ""
                cartella = dlg.SelectedPath
            End Using
        End If
        If Not Directory.Exists(cartella) Then Directory.CreateDirectory(cartella)
        Return cartella
    End Function

    ''' <summary>
    ''' Writes the visible articles with their barcodes, one per line: barcode, article ID, code,
    ''' size, colour, year, season, description and price, separated by tabs.
    ''' </summary>
    Private Sub scriviFileArticoli(ByVal nomeFile As String)
        Dim cmd As DbCommand = MyCastDB.NuovoCommand("SELECT Barcode.Barcode, Articolo.IDArticolo, Articolo.Articolo, Articolo.Taglia, Articolo.Colore, Articolo.Anno, Articolo.Stagione, Articolo.Descrizione, Articolo.Prezzo " &
                                                     "FROM Articolo INNER JOIN Barcode ON Articolo.IDArticolo = Barcode.IDArticolo WHERE Articolo.Stato = @Stato ORDER BY Articolo.Articolo, Articolo.Colore, Articolo.Taglia")
        cmd.Parameters.Add(MyCastDB.NuovoParametro("@Stato", MyCastDB.tipiDati.Testo, 10))
        cmd.Parameters("@Stato").Value = ArticoliManager.Articolo.StatoArticolo.Visibile.ToString
        Using cnn As DbConnection = SQLDatabase.getNewOpenConnection, writer As StreamWriter = File.CreateText(nomeFile)
            cmd.Connection = cnn
            Using dr As DbDataReader = cmd.ExecuteReader
                While dr.Read
                    writer.WriteLine(String.Join(vbTab, {dr("Barcode").ToString, dr("IDArticolo").ToString, dr("Articolo").ToString, dr("Taglia").ToString, dr("Colore").ToString,
                                                        dr("Anno").ToString, dr("Stagione").ToString, dr("Descrizione").ToString, String.Format("{0:0.00}", Val0(dr("Prezzo")))}))
                End While
            End Using
        End Using
    End Sub

    Private Shared Function Val0(ByVal v As Object) As Decimal
        If v Is Nothing OrElse IsDBNull(v) Then Return 0D
        Return CDec(v)
    End Function

    ''' <summary>
    ''' Exports the article file for the handheld to the inventory export folder.
    ''' </summary>
    Private Sub creaFileInventario()
        Try
            Dim cartella As String = cartellaEsportazione(CFGManager.EsportaFileInventarioPath, CFGManager.EsportaFileInventarioChiedi)
            If cartella = "" Then Exit Sub
            Cursor.Current = Cursors.WaitCursor
            scriviFileArticoli(Path.Combine(cartella, "Articoli.inv"))
            RaiseEvent CaricamentoCompletato()
        Catch ex As Exception
            MyLog.SystemError("viewInventario", "Errore nell'esportazione anagrafica per il palmare", ex)
            frmMsgBox.MostraMessaggio("Errore nell'esportazione anagrafica per il palmare: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Writes the shop's stock as an inventory file for the external management program: one
    ''' line "article;quantity" for each whole positive stock, the layout the count files use. The
    ''' automatic run takes the outgoing files folder and only logs errors; otherwise the folder is
    ''' asked and errors are shown.
    ''' </summary>
    Private Sub creaFileInventarioNegozioLibri(ByVal IDNegozio As String, ByVal Automatico As Boolean)
        Try
            Dim cartella As String = cartellaEsportazione(CFGManager.FilesDestPath, Not Automatico)
            If cartella = "" Then Exit Sub
            Cursor.Current = Cursors.WaitCursor
            Dim giacenze = From giac In New InventariDataContext().DBGiacenza Where giac.IDNegozio = IDNegozio AndAlso giac.GiacenzaTotale >= 1 Select giac.IDArticolo, giac.GiacenzaTotale
            Using writer As StreamWriter = File.CreateText(Path.Combine(cartella, "Giacenze_" & IDNegozio & ".inv"))
                For Each giac In giacenze
                    writer.WriteLine(giac.IDArticolo & ";" & Math.Floor(giac.GiacenzaTotale.Value))
                Next
            End Using
        Catch ex As Exception
            MyLog.SystemError("viewInventario", "Errore nella creazione del file giacenze per il gestionale", ex)
            If Not Automatico Then frmMsgBox.MostraMessaggio("Errore nella creazione del file giacenze: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Hands the article register to the external management program as a file in the outgoing
    ''' files folder, with the same choice of folder and error handling as the stock file.
    ''' </summary>
    Private Sub syncArticoli(ByVal Automatico As Boolean)
        Try
            Dim cartella As String = cartellaEsportazione(CFGManager.FilesDestPath, Not Automatico)
            If cartella = "" Then Exit Sub
            Cursor.Current = Cursors.WaitCursor
            scriviFileArticoli(Path.Combine(cartella, "Articoli_" & CFGManager.IDNegozio & ".inv"))
        Catch ex As Exception
            MyLog.SystemError("viewInventario", "Errore nella sincronizzazione articoli con il gestionale", ex)
            If Not Automatico Then frmMsgBox.MostraMessaggio("Errore nella sincronizzazione articoli: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Books as sold, on one receipt dated the count date, every counted article with fewer pieces
    ''' than its stock at that date (after Ricalcola Giacenza); the difference is the quantity sold
    ''' at the count price. The stock of those rows then equals the count.
    ''' </summary>
    Private Sub generaVendite()
        If Not ControllaUnicoInventario() OrElse Not ControllaNumeroRigheMovimentiInventario() Then Exit Sub
        ControllaModifichePendenti()
        DB = New InventariDataContext()
        Dim righe As List(Of DBMovimentiInventario) = (From mov In DB.DBMovimentiInventario Where mov.IDNegozio = IDNegozio AndAlso mov.IDInventario = NumeroInventario _
                                                       AndAlso mov.IDArticolo <> "" AndAlso mov.GiacenzaInData > mov.Quantita).ToList
        If righe.Count = 0 Then
            frmMsgBox.MostraMessaggio("Nessuna vendita da generare: ricalcolare la giacenza prima.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Exit Sub
        End If
        If Not frmMsgBox.MostraMessaggio("Genero le vendite di " & righe.Count & " articoli in data " & DataInventario.Substring(6, 2) & "/" & DataInventario.Substring(4, 2) & "/" & DataInventario.Substring(0, 4) & " ?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then Exit Sub
        Try
            Cursor.Current = Cursors.WaitCursor
            Dim totale As Decimal = righe.Sum(Function(m) (m.GiacenzaInData.Value - m.Quantita.GetValueOrDefault) * m.Prezzo.GetValueOrDefault)
            Dim sc As New ScontrinoManager.Scontrino(IDNegozio, totale, frmDorvoRio.lstofThread, totale,
                                                     Data:=Date.ParseExact(DataInventario, "yyyyMMdd", Globalization.CultureInfo.InvariantCulture), Note:="INVENTARIO")
            For Each mov As DBMovimentiInventario In righe
                Dim venduti As Integer = mov.GiacenzaInData.Value - mov.Quantita.GetValueOrDefault
                sc.AggiungiRiga(mov.IDArticolo, mov.Prezzo.GetValueOrDefault, venduti,
                                Importo:=ScontrinoManager.Scontrino.CalcolaImporto(venduti, mov.Prezzo.GetValueOrDefault, 0, 0, "VEN", True))
                mov.GiacenzaInData = mov.Quantita.GetValueOrDefault
            Next
            sc.Salva(CFGManager.Modalita, Now)
            DB.SubmitChanges()
            visualizzaDati(1, IDNegozio, NumeroInventario, False, CodiceArticolo)
            RaiseEvent CaricamentoCompletato()
        Catch ex As Exception
            MyLog.SystemError("viewInventario", "Errore nella generazione delle vendite da inventario", ex)
            frmMsgBox.MostraMessaggio("Errore nella generazione delle vendite: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Exports the count rows shown in the grid to an Excel file chosen by the user.
    ''' </summary>
    Private Sub Esporta()
        Using dlg As New SaveFileDialog
            dlg.Filter = "Cartella di lavoro di Excel 97-2003 (*.xls)|*.xls|Tutti i files (*.*)|*.*"
            dlg.DefaultExt = "xls"
            dlg.AddExtension = True
            dlg.RestoreDirectory = True
            dlg.Title = "File di esportazione dei dati di inventario"
            If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
            Try
                Cursor.Current = Cursors.WaitCursor
                Using fStream As New FileStream(dlg.FileName, FileMode.Create)
                    GridEXExporter1.GridEX = grdMovInv
                    GridEXExporter1.IncludeHeaders = True
                    GridEXExporter1.IncludeFormatStyle = True
                    GridEXExporter1.IncludeCollapsedRows = True
                    GridEXExporter1.Export(fStream)
                End Using
                frmMsgBox.MostraMessaggio("Esportazione completata.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Catch ex As Exception
                frmMsgBox.MostraMessaggio("Errore in esportazione dati: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Finally
                Cursor.Current = Cursors.Default
            End Try
        End Using
    End Sub

End Class
