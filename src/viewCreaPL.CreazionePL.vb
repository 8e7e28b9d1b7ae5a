' Duplicates a packing-list document and turns the selected document into a packing-list file,
' optionally importing that file as a stored packing list. Duplica copies the header control
' values onto a new DocumentiT and rebinds the detail grid to unsaved copies of the parent's
' DocumentiD rows. creaPL first calls salva, then has PLManager write the file or files. When
' importing, it locates them through FilesManager, builds a Manager.PL from the gridRighe rows and
' saves it. On an OK save it may queue price changes, print labels and catalogue the files, and
' then marks the document EXP or IMP and submits through ctx. The remaining handlers keep the
' grid's default Anno, Stagione and Quantita and the current DocumentiT fields in step with the
' header controls.
Imports System.Data.Linq.SqlClient
Imports System.Data.Linq

Partial Public Class viewCreaPL
    Inherits viewBase

    ''' <summary>
    ''' Article value that creaPL treats as a missing article: such rows are logged and are not
    ''' added to the imported packing list.
    ''' </summary>
    Private Const ART_NON_ESISTENTE As String = "NN_ESISTE"


    ''' <summary>
    ''' Starts a new document from the selected one after a Yes/No confirmation whose default is No.
    ''' No SubmitChanges is called here, so the new header and the copied rows stay pending until a
    ''' later save.
    ''' </summary>
    Private Sub Duplica()


        ' Does nothing when no document row is selected.
        If gridDocumenti.GetRow IsNot Nothing Then


            If frmMsgBox.MostraMessaggio("Sei proprio sicuro di voler DUPLICARE il documento selezionato?", _
                                   frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then

                Try

                    Dim idPadre As Integer
                    ' The parent's ID is read before AddNew, because AddNew moves Current to the
                    ' new, empty record.
                    idPadre = CType(DOCTBindingSource.Current, DocumentiT).ID

                    Dim listaRighe As List(Of DocumentiD)


                    ' Header values are captured before AddNew, while the controls still show the
                    ' parent document, and are put back onto the new record afterwards.
                    Dim fornitoreOriginele, indiceAnno, indiceStagione As Integer
                    Dim dataPL As DateTime
                    Dim nrDDT, nrViaggio As String

                    fornitoreOriginele = cmbFornitore.SelectedIndex
                    indiceAnno = edAnnoStagione.Value
                    indiceStagione = cmbStagione.SelectedIndex
                    dataPL = DataDocumentoCalendarCombo.Value
                    nrDDT = (NumeroDocumentoEditBox.Text)
                    nrViaggio = NumeroViaggioEditBox.Text

                    ' LEGGO LE RIGHE DEL DOCUMENTO PADRE


                    DOCTBindingSource.AddNew()
                    ' No store is selected on the copy, so a store has to be chosen again.
                    cmbIDNegozio.SelectedIndex = -1

                    cmbFornitore.SelectedIndex = fornitoreOriginele
                    ' Each restored value is set on both the control and the new entity; Fornitore
                    ' takes the combo's Value, not the index used to restore it.
                    CType(DOCTBindingSource.Current, DocumentiT).Fornitore = CType(cmbFornitore.Value, String)

                    edAnnoStagione.Value = indiceAnno
                    ' Anno is stored as text, so 2024 becomes "2024".
                    CType(DOCTBindingSource.Current, DocumentiT).Anno = CStr(indiceAnno)

                    cmbStagione.SelectedIndex = indiceStagione
                    ' Stagione takes the selected value of the restored index, not the index
                    ' itself.
                    CType(DOCTBindingSource.Current, DocumentiT).Stagione = CStr(cmbStagione.SelectedValue)

                    'nrviaggio, ddt, data

                    DataDocumentoCalendarCombo.Value = dataPL
                    ' The date, document number and trip number are carried over unchanged, so the
                    ' copy starts with the parent's DDT number.
                    CType(DOCTBindingSource.Current, DocumentiT).DataDocumento = dataPL


                    NumeroDocumentoEditBox.Text = nrDDT
                    CType(DOCTBindingSource.Current, DocumentiT).NumeroDocumento = nrDDT

                    NumeroViaggioEditBox.Text = nrViaggio
                    CType(DOCTBindingSource.Current, DocumentiT).NumeroViaggio = nrViaggio

                    ' Rows are loaded by the idPadre saved earlier, so the query does not depend
                    ' on which record is current after AddNew.
                    listaRighe = (From obj As DocumentiD In ctx.DocumentiD _
                             Where obj.IDT = idPadre _
                             Select obj).ToList()

                    Dim rigaNew As DocumentiD
                    Dim listaRigheNew As New List(Of DocumentiD)
                    ' Each row is copied field by field into a new DocumentiD. IDT is not set on
                    ' the copies, so they are not linked to the parent through it.
                    For Each riga As DocumentiD In listaRighe

                        rigaNew = New DocumentiD

                        rigaNew.Anno = riga.Anno
                        rigaNew.Articolo = riga.Articolo
                        rigaNew.Descrizione = riga.Descrizione
                        rigaNew.BarCode = riga.BarCode
                        rigaNew.Colore = riga.Colore
                        rigaNew.Continuativo = riga.Continuativo
                        rigaNew.Costo = riga.Costo
                        rigaNew.Famiglia = riga.Famiglia
                        rigaNew.FasciaEta = riga.FasciaEta
                        rigaNew.Gruppo = riga.Gruppo
                        rigaNew.Marchio = riga.Marchio
                        rigaNew.Prezzo = riga.Prezzo
                        rigaNew.Sconto = riga.Sconto
                        rigaNew.PrezzoOriginale = riga.PrezzoOriginale
                        rigaNew.Quantita = riga.Quantita
                        rigaNew.Reparto = riga.Reparto
                        rigaNew.Sesso = riga.Sesso
                        rigaNew.Stagione = riga.Stagione
                        rigaNew.Taglia = riga.Taglia

                        listaRigheNew.Add(rigaNew)
                    Next

                    ' The detail grid is rebound to the in-memory copies, and the cursor moves to
                    ' the new-record row so entry can go on.
                    DOCDBindingSource.DataSource = listaRigheNew
                    gridRighe.MoveToNewRecord()

                Catch ex As Exception

                    ' Any failure during duplication is reported to the user with the exception
                    ' message; nothing is rethrown.
                    My.Forms.frmDorvoRio.segnalaErrore("Errore nella Duplicazione del Documento del documento: " & ex.Message)

                End Try


            End If
        End If

    End Sub

    ''' <summary>
    ''' With importa False, only the packing-list file is written and the document is marked EXP.
    ''' With True, the produced files are also located, a Manager.PL is built and saved, and the
    ''' document is marked IMP.
    ''' </summary>
    Private Sub creaPL(Optional ByVal importa As Boolean = False)

        Dim plno, ANNO, STAGIONE As String
        Dim filename As List(Of String) ' variabili filename
        Dim filenamePL As String = Nothing
        Dim filenameLS_Listino As String = Nothing
        ' Set only when the imported PL's save status is not OK; it skips the status update and
        ' the removal of the row from the list.
        Dim stoperrore As Boolean = False

        If gridDocumenti.GetRow IsNot Nothing Then

            Cursor.Current = Cursors.WaitCursor
            ' The document is saved first, because creaFilePL receives only its ID. If salva
            ' returns False, nothing else runs.
            If salva() Then


                Dim _pl As Manager.PLManager = New Manager.PLManager()
                Dim doc As List(Of Int64) = New List(Of Int64)


                Try

                    ' Verifica se la directory di destinazione esiste altrimenti la crea
                    If Not System.IO.Directory.Exists(Manager.CFGManager.FilesDestPath) Then
                        ' Creates the destination folder on first use, so creaFilePL has a place
                        ' to write.
                        System.IO.Directory.CreateDirectory(Manager.CFGManager.FilesDestPath)
                    End If

                    'GESTIONE DEL PRPPIO NUMERO DI PL E VIAGGIO
                    plno = gridDocumenti.GetValue("NumeroDocumento").ToString().Replace(".", "").Replace("_", "")

                    Dim numerofile As String
                    ' Trip number for the file. It is the typed trip number without dots or
                    ' underscores, left-padded with zeros to lenViaggio. If blank, it is the last
                    ' lenViaggio characters of plno padded to lenDDT: with lenDDT 6 and lenViaggio
                    ' 3, plno "1234" becomes "001234" and then "234".
                    numerofile = If(Me.NumeroViaggioEditBox.Text.Trim = "", plno.PadLeft(lenDDT, "0"c).Substring(lenDDT - lenViaggio, lenViaggio), Me.NumeroViaggioEditBox.Text.Replace(".", "").Replace("_", "").PadLeft(lenViaggio, "0"c))

                    ' Only the selected document's ID goes into the list passed to creaFilePL.
                    doc.Add(CLng(gridDocumenti.GetValue("ID")))

                    ' With trip numbers disabled, the file key is plno alone. Otherwise numerofile
                    ' and plno are concatenated ("234" and "1234" give "2341234"), passed through
                    ' Hex and lowercased.
                    If Manager.CFGManager.DisabilitaNrViaggioPL Then


                        'CREAZIONE PL
                        filename = (_pl.creaFilePL(doc, Manager.CFGManager.FilesDestPath, False, 0, 0, plno, Manager.PLManager.tipoOriginePL.PL))


                    Else


                        'CREAZIONE PL
                        filename = (_pl.creaFilePL(doc, Manager.CFGManager.FilesDestPath, False, 0, 0, Hex(numerofile & plno).ToLower(), Manager.PLManager.tipoOriginePL.PL))


                    End If

                    ' An empty or Nothing result ends the method, with the document status
                    ' unchanged.
                    If filename Is Nothing OrElse filename.Count = 0 Then
                        My.Forms.frmDorvoRio.segnalaErrore("Impossibile creare il file di PackingList")
                        Exit Sub

                    End If

                    If importa Then


                        'Importa il file PL 
                        Dim _fm As Manager.FilesManager = New Manager.FilesManager(Manager.CFGManager.FilesDestPath, Manager.CFGManager.FTPPath)


                        ' filename(0) is the packing-list file; only the first path returned by
                        ' getFile is kept.
                        Dim packinglist As List(Of String) = _fm.getFile(filename(0), Manager.FilesManager.TipoFile.PackingList)
                        If packinglist Is Nothing OrElse packinglist.Count = 0 Then

                            My.Forms.frmDorvoRio.segnalaErrore("Errore nell'importazione del file di PackingList: FILE PL NON TROVATO")

                            Exit Sub

                        End If

                        filenamePL = packinglist(0)
                        Try
                            ' The generated file is deleted once getFile has located it; a failed
                            ' delete is ignored.
                            My.Computer.FileSystem.DeleteFile(filename(0))
                        Catch ex As Exception

                        End Try

                        ' A second name, when present and not blank, is the price-list file; it
                        ' goes through the same lookup and delete.
                        If filename.Count > 1 AndAlso filename(1).Trim <> "" Then

                            packinglist = _fm.getFile(filename(1), Manager.FilesManager.TipoFile.PackingList)

                            If packinglist Is Nothing OrElse packinglist.Count <= 0 Then
                                My.Forms.frmDorvoRio.segnalaErrore("Errore nell'importazione del file di PackingList: FILE LISTINO NON TROVATO")

                                Exit Sub
                            End If
                            filenameLS_Listino = packinglist(0)
                            Try
                                My.Computer.FileSystem.DeleteFile(filename(1))
                            Catch ex As Exception

                            End Try
                        End If


                        ' ANNO is characters three and four of the year, so 2024 gives "24"; a
                        ' value shorter than four characters throws and reaches the outer Catch.
                        ANNO = edAnnoStagione.Value.ToString.Substring(2, 2)
                        ' STAGIONE is the first character of the selected season, or "C" when
                        ' seasons are disabled.
                        STAGIONE = If(Manager.CFGManager.DisabilitaStagione = False, Me.cmbStagione.SelectedValue.ToString.Substring(0, 1), "C")


                        'crea il pl


                        Dim tq As Integer = CType(Me.gridRighe.GetTotal(Me.gridRighe.RootTable.Columns("Quantita"), Janus.Windows.GridEX.AggregateFunction.Sum), Integer)
                        ' The header takes the document date, numerofile, the store value (in two
                        ' positions), the located PL and price-list paths, the supplier, and tq,
                        ' the grid's Sum of Quantita.
                        Dim newPL As Manager.PL = New Manager.PL( _
                            Convert.ToDateTime(DataDocumentoCalendarCombo.Value), _
                            numerofile, _
                            cmbIDNegozio.Value.ToString, _
                            filenamePL, _
                            filenameLS_Listino, _
                            "", _
                            cmbFornitore.Value.ToString, "", "", "", "", "", "", tq, 0, cmbIDNegozio.Value.ToString)

                        ' The movement season is STAGIONE followed by ANNO, so "A" and "24" give
                        ' "A24".
                        newPL.StagioniMovimento.Add(STAGIONE & ANNO)


                        For Each gr As Janus.Windows.GridEX.GridEXRow In gridRighe.GetDataRows

                            ' A row whose Articolo equals ART_NON_ESISTENTE is only logged, with
                            ' its one-based position, plno, the date and its barcode.
                            If CStr(gr.Cells("Articolo").Value) = ART_NON_ESISTENTE Then
                                DorvoRio.fendalia.common.MyLog.UserInfo("viewCreaPL", "CREAZIONE PL: ARTICOLO NON ESISTENTE ALLA RIGA " & (gr.Position + 1) & " DEL DDT N. " & plno & " DEL " & DataDocumentoCalendarCombo.Value & " (BARCODE ARTICOLO: " & CStr(gr.Cells("Barcode").Value) & ")", Nothing)
                            Else

                                ' A row's own season and year override STAGIONE and ANNO only when
                                ' the cell is not Nothing.
                                Dim stagioneRiga As String = If(gr.Cells("Stagione").Value IsNot Nothing, gr.Cells("Stagione").Value.ToString.Trim, STAGIONE)

                                ' Only seasons "A" and "I" map to type "A"; any other value,
                                ' including an empty one, maps to "P".
                                Dim tmpTipoStagione As String = If(stagioneRiga <> "A" AndAlso stagioneRiga <> "I", "P", "A")


                                Dim annoRiga As String = If(gr.Cells("Anno").Value IsNot Nothing, gr.Cells("Anno").Value.ToString.Trim, ANNO)

                                ' Concatenates year, type, brand and season: year "24", season "E"
                                ' and brand "XY" give "24PXYE".
                                Dim stagioneMovimento As String = annoRiga & tmpTipoStagione & (If(gr.Cells("Marchio").Value IsNot Nothing, gr.Cells("Marchio").Value.ToString(), "")) & stagioneRiga

                                ' Each kept row is added with its grid position, the document
                                ' number and date, trimmed attributes, and Prezzo and Costo set to
                                ' zero when their cells are Nothing; IVA comes from configuration.
                                newPL.AggiungiRiga("", "", 0, stagioneMovimento, gr.Cells("Articolo").Value.ToString.Trim, CDec(gr.Cells("Quantita").Value), gr.Cells("colore").Value.ToString.Trim, gr.Cells("Taglia").Value.ToString.Trim, _
                                        annoRiga, stagioneRiga, (If(gr.Cells("Marchio").Value IsNot Nothing, gr.Cells("Marchio").Value.ToString(), "")), tmpTipoStagione, "", Convert.ToDateTime(DataDocumentoCalendarCombo.Value), _
                                                                    "", NumeroDocumentoEditBox.Text, gr.Position, (If(gr.Cells("Continuativo").Value IsNot Nothing, gr.Cells("Continuativo").Value.ToString, "")), _
                                                                    If(gr.Cells("Fascia").Value IsNot Nothing, gr.Cells("Fascia").Value.ToString.Trim, ""), "", "", _
                                        If(gr.Cells("Barcode").Value IsNot Nothing, gr.Cells("Barcode").Value.ToString.Trim, ""), _
                                                   If(gr.Cells("Descrizione").Value IsNot Nothing, gr.Cells("Descrizione").Value.ToString.Trim, ""), _
                                                   If(gr.Cells("Gruppo").Value IsNot Nothing, gr.Cells("Gruppo").Value.ToString, ""), _
                                                   If(gr.Cells("Famiglia").Value IsNot Nothing, gr.Cells("Famiglia").Value.ToString, ""), _
                                                                        If(gr.Cells("Sesso").Value IsNot Nothing, gr.Cells("Sesso").Value.ToString, ""), "", _
                                                   If(gr.Cells("Reparto").Value IsNot Nothing, gr.Cells("Reparto").Value.ToString, ""), "", "", "", "", CType(gr.Cells("Composizione").Value, String), "", _
                                                   If(gr.Cells("Prezzo").Value IsNot Nothing, CType(gr.Cells("Prezzo").Value, Decimal), Decimal.Zero), _
                                                   If(gr.Cells("Costo").Value IsNot Nothing, CType(gr.Cells("Costo").Value, Decimal), Decimal.Zero), _
                                                   0, Manager.CFGManager.IVA, CStr(gr.Cells("Modello").Value))

                            End If

                        Next

                        ' Saving sets StatoSalvataggio, which decides every step that follows.
                        newPL.Salva(False, Now, False)

                        ' Only an OK status goes on to prices, labels and cataloguing; any other
                        ' status sets stoperrore.
                        If newPL.StatoSalvataggio = Manager.PLManager.statoImportPL.OK.ToString() Then


                            'solo se aggiorniamo i prezzi
                            If Manager.CFGManager.ImportPLComeOutlet Then


                                ' Used only when ImportPLComeOutlet is set: each row with a
                                ' PrezzoOriginale adds a price change built from article, size,
                                ' colour, the row's year and season with the same fallbacks, the
                                ' original price, and Sconto read as an integer.
                                Dim mp As Manager.ModificaPrezziManager = New Manager.ModificaPrezziManager()
                                Dim newArt As Manager.ModificaPrezziManager.NuovoArticoloModifica = Nothing

                                For Each gr As Janus.Windows.GridEX.GridEXRow In gridRighe.GetDataRows


                                    ' Rows whose PrezzoOriginale cell is Nothing get no price
                                    ' change.
                                    If gr.Cells("PrezzoOriginale").Value IsNot Nothing Then
                                        Dim stagioneRiga As String = If(gr.Cells("Stagione").Value IsNot Nothing, gr.Cells("Stagione").Value.ToString.Trim, STAGIONE)
                                        Dim annoRiga As String = If(gr.Cells("Anno").Value IsNot Nothing, gr.Cells("Anno").Value.ToString.Trim, ANNO)

                                        newArt = New Manager.ModificaPrezziManager.NuovoArticoloModifica( _
                                             gr.Cells("Articolo").Value.ToString.Trim, _
                                             gr.Cells("Taglia").Value.ToString.Trim, _
                                             gr.Cells("Colore").Value.ToString.Trim, _
                                             annoRiga, _
                                             stagioneRiga, _
                                             CType(gr.Cells("PrezzoOriginale").Value.ToString.Trim, Decimal), _
                                             CType(gr.Cells("Sconto").Value.ToString.Trim, Integer))
                                        mp.AggiungiModificaPrezzo(newArt)
                                    End If
                                Next
                            End If

                            If Manager.CFGManager.AbilitaStampeBarcode Then
                                Try
                                    ' The answer only picks the flag passed to StampaBarcodePL,
                                    ' which is called either way.
                                    If frmMsgBox.MostraMessaggio("Vuoi Stampare le etichette per la Packing List " & vbCrLf & "n. DTT " & newPL.NumeroDDT & "  ?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
                                        Manager.PLManager.StampaBarcodePL(newPL.IDPLT, newPL.NumeroDDT, True, newPL.Negozio, newPL.DataPL)
                                    Else
                                        Manager.PLManager.StampaBarcodePL(newPL.IDPLT, newPL.NumeroDDT, False, newPL.Negozio, newPL.DataPL)
                                    End If

                                Catch ex As Exception
                                    ' A printing failure is logged and does not stop cataloguing
                                    ' or the status update.
                                    fendalia.common.MyLog.SystemError("viewCreaPL", "Errore nella stampa dei barcode. Ripovare dallo storico Packing List", ex)
                                End Try
                            End If

                            ' Collects each distinct pair of characters two and three from
                            ' StagioniAnagrafica, so "A24" gives "24".
                            Dim stagRef As New List(Of String)

                            For Each anag As String In newPL.StagioniAnagrafica
                                If Not stagRef.Contains(anag.Substring(1, 2)) Then
                                    stagRef.Add(anag.Substring(1, 2))
                                End If

                            Next

                            ' catalogaPL gets both file paths, all StagioniAnagrafica entries
                            ' joined by spaces, and the distinct codes.
                            _fm.catalogaPL(newPL.FilePL, newPL.FileLS, Join(newPL.StagioniAnagrafica.ToArray, " "), stagRef, True)

                        Else
                            stoperrore = True

                        End If

                    End If

                    If Not stoperrore Then
                        Try
                            'GESTIRE I FLAG IMPORTAZIONE FATTA!!
                            CType(gridDocumenti.GetRow().DataRow, DocumentiT).Stato = If(importa = False, Manager.PLManager.statoExportPL.EXP.ToString, Manager.PLManager.statoExportPL.IMP.ToString)
                            ' The new Stato is submitted through ctx; a failure is rethrown to the
                            ' outer Catch, which reports and logs it.
                            ctx.SubmitChanges()

                        Catch ex As Exception
                            Throw
                        End Try

                        ' When completed documents are hidden, the processed row leaves the list.
                        ' An empty list starts a new document through nuovo(False); otherwise the
                        ' next row is selected.
                        If Me.chkCompletate.Checked = False Then
                            gridDocumenti.GetRow().Delete()
                            If gridDocumenti.GetDataRows().Count = 0 Then
                                nuovo(False)
                            Else
                                gridDocumenti.MoveNext()
                            End If
                        End If
                        If importa Then
                            frmMsgBox.MostraMessaggio("PackingList importata.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                        Else
                            ' The export message shows the path returned first by creaFilePL.
                            frmMsgBox.MostraMessaggio("PackingList esportata nel file " & filename(0), frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                        End If
                    Else
                        ' Reached only through stoperrore, that is, an imported PL whose save
                        ' status was not OK.
                        frmMsgBox.MostraMessaggio("Errore nella creazione/importazione dell PackingList: controlla la vista Log per i dettagli.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)

                    End If

                Catch ex As Exception

                    ' Any failure in the process is shown to the user and also logged with the
                    ' full exception.
                    My.Forms.frmDorvoRio.segnalaErrore("ATTENZIONE: errore nel tentativo di creare la PackingList:" & ex.Message)
                    fendalia.common.MyLog.SystemError("viewCreaPL", "Errore nel tentativo di creare la PackingList", ex)

                Finally

                    ' The local manager references are dropped whether or not the process
                    ' succeeded.
                    doc = Nothing
                    _pl = Nothing

                End Try

            End If
            Cursor.Current = Cursors.Default

        End If
    End Sub

    Private Sub btnEsportaTxt_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) Handles btnEsportaTxt.Click



        ' Export only: creaPL runs with importa False.
        creaPL()

    End Sub

    Private Sub chkCompletate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCompletate.CheckedChanged
        ' Reloads the document list, showing or hiding completed documents as the checkbox says.
        caricaDocumenti(chkCompletate.Checked, False)
    End Sub

    Private Sub btnImporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImporta.Click
        ' Import: creaPL runs with importa True.
        creaPL(True)
    End Sub

    Private Sub cmbStagione_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbStagione.SelectedValueChanged

        ' Runs only once the detail grid is bound and a season is selected. The first character of
        ' the season becomes the default for new rows and the selected article season.
        If gridRighe.DataSource IsNot Nothing AndAlso Me.cmbStagione.SelectedValue IsNot DBNull.Value Then
            gridRighe.RootTable.Columns("Stagione").DefaultValue = (CType(cmbStagione.SelectedValue, String)).Substring(0, 1)
            cmbStagioneArticolo.SelectedValue = (CType(cmbStagione.SelectedValue, String)).Substring(0, 1)
        End If
    End Sub

    Private Sub edAnnoStagione_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edAnnoStagione.ValueChanged

        If gridRighe.DataSource IsNot Nothing Then
            ' New rows default to characters three and four of the document year, and the article
            ' year is set to match.
            gridRighe.RootTable.Columns("Anno").DefaultValue = CType(edAnnoStagione.Value, String).Substring(2, 2)
            edAnnoArticolo.Value = edAnnoStagione.Value
        End If
    End Sub

    Private Sub cmbStagioneArticolo_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbStagioneArticolo.SelectedValueChanged
        ' New rows default to the article season chosen.
        If gridRighe.DataSource IsNot Nothing AndAlso Me.cmbStagioneArticolo.SelectedValue IsNot Nothing Then
            ' Unlike the handler for cmbStagione, the whole selected value is used, not just its
            ' first character.
            gridRighe.RootTable.Columns("Stagione").DefaultValue = CType(cmbStagioneArticolo.SelectedValue, String)
        End If
    End Sub

    Private Sub edAnnoArticolo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edAnnoArticolo.TextChanged
        ' New rows default to characters three and four of the article year, so 2024 gives "24".
        If gridRighe.DataSource IsNot Nothing Then
            gridRighe.RootTable.Columns("Anno").DefaultValue = CType(edAnnoArticolo.Value, String).Substring(2, 2)
        End If
    End Sub

    ''' <summary>
    ''' Ticked, new rows and the article pick-list take the article season and year; unticked, new
    ''' rows take the document's and every article is offered.
    ''' </summary>
    Private Sub chkForzaStagioneArticoli_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkForzaStagioneArticoli.CheckedChanged
        If chkForzaStagioneArticoli.Checked Then
            ' PadLeft(4, "0") protects short years before the cut: 5 becomes "0005", and then
            ' "05".
            defaultAnno = CStr(edAnnoArticolo.Value).PadLeft(4, "0"c).Substring(2, 2)
            ' A missing or DBNull selection leaves defaultStagione as it was.
            If cmbStagioneArticolo.SelectedValue IsNot DBNull.Value AndAlso cmbStagioneArticolo.SelectedValue IsNot Nothing Then
                defaultStagione = CStr(cmbStagioneArticolo.SelectedValue)
            End If
            gridRighe.RootTable.Columns("Anno").DefaultValue = defaultAnno
            gridRighe.RootTable.Columns("Stagione").DefaultValue = defaultStagione
        Else
            defaultAnno = Nothing
            defaultStagione = Nothing
            ' New rows go back to the document year and the first character of the document
            ' season.
            gridRighe.RootTable.Columns("Anno").DefaultValue = CStr(edAnnoStagione.Value).PadLeft(4, "0"c).Substring(2, 2)
            gridRighe.RootTable.Columns("Stagione").DefaultValue = Strings.Left(DBNull2STR(cmbStagione.SelectedValue), 1)
        End If
        ' The article list is reloaded after the defaults change.
        caricaArticoli()
    End Sub

    ''' <summary>
    ''' New rows start with the quantity chosen, which is also the quantity that gridRighe_AddingRecord
    ''' takes for an untouched row.
    ''' </summary>
    Private Sub edQtaDefault_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edQtaDefault.ValueChanged
        ' The quantity is written to configuration too, so the value is held even while the grid
        ' has no data source.
        Manager.CFGManager.QtaDefaultInCreaPLeOrdini = CInt(edQtaDefault.Value)
        If gridRighe.DataSource IsNot Nothing Then
            gridRighe.RootTable.Columns("Quantita").DefaultValue = CInt(edQtaDefault.Value)
        End If
    End Sub

    ''' <summary>
    ''' Pushes the chosen date onto the current DocumentiT. With no current record, the user is told
    ''' to use New (F1). Errors are ignored.
    ''' </summary>
    Private Sub DataDocumentoCalendarCombo_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataDocumentoCalendarCombo.LostFocus
        Try
            If DOCTBindingSource.Current IsNot Nothing Then
                CType(DOCTBindingSource.Current, DocumentiT).DataDocumento = Me.DataDocumentoCalendarCombo.Value
            Else
                frmMsgBox.MostraMessaggio("Per inserire un nuovo documento premere il pulsante 'Nuovo - F1'", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Saves the current document; the result of salva is not used here.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        salva()
    End Sub

    Private Sub btnAdattaLarghezza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdattaLarghezza.Click
        ' Resizes every grid column to fit its content.
        gridRighe.AutoSizeColumns()
    End Sub


    Private Sub NumeroDocumentoEditBox_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumeroDocumentoEditBox.GotFocus
        ' Selects the whole number on entry, so typing replaces it.
        NumeroDocumentoEditBox.SelectAll()
    End Sub

    Private Sub NumeroDocumentoEditBox_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumeroDocumentoEditBox.LostFocus
        ' Runs only when trip numbers are enabled and the text is not blank. The number is stored
        ' without dots or underscores, and a blank trip number is filled by the same
        ' last-lenViaggio-characters rule used for numerofile in creaPL.
        If Manager.CFGManager.DisabilitaNrViaggioPL = False AndAlso Me.NumeroDocumentoEditBox.Text.Trim <> "" Then

            Try

                If DOCTBindingSource.Current IsNot Nothing Then
                    CType(DOCTBindingSource.Current, DocumentiT).NumeroDocumento = Me.NumeroDocumentoEditBox.Text.Replace(".", "").Replace("_", "")

                    If Me.NumeroViaggioEditBox.Text.Trim = "" Then
                        CType(DOCTBindingSource.Current, DocumentiT).NumeroViaggio = (Me.NumeroDocumentoEditBox.Text.Replace(".", "").Replace("_", "").PadLeft(lenDDT, "0"c).Substring(lenDDT - lenViaggio, lenViaggio))

                    End If
                Else
                    frmMsgBox.MostraMessaggio("Per inserire un nuovo documento premere il pulsante 'Nuovo - F1'", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                End If

            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub NumeroViaggioEditBox_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumeroViaggioEditBox.GotFocus
        ' Selects the whole trip number on entry, so typing replaces it.
        NumeroViaggioEditBox.SelectAll()
    End Sub

    Private Sub NumeroViaggioEditBox_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumeroViaggioEditBox.LostFocus

        Try
            If DOCTBindingSource.Current IsNot Nothing Then
                ' Stored left-padded to lenViaggio, so "7" with lenViaggio 3 becomes "007". Dots
                ' and underscores are kept here, unlike in creaPL, and errors are ignored.
                CType(DOCTBindingSource.Current, DocumentiT).NumeroViaggio = Me.NumeroViaggioEditBox.Text.PadLeft(lenViaggio, "0"c)
            Else
                frmMsgBox.MostraMessaggio("Per inserire un nuovo documento premere il pulsante 'Nuovo - F1'", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End If

        Catch ex As Exception
        End Try

    End Sub

End Class
