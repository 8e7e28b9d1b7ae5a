' The Load handler configures the inventory view from CFGManager settings. It sets up printing and
' the filter checkboxes and fills the store, size/colour and season lists. It then branches on
' Modalita and IDNegozio into one of three layouts: central SERVER/SERVER, CLIENT, or SERVER bound
' to a specific store. Each layout sets command availability, grid editability, visible columns
' and format conditions. Both store-bound layouts read or create the "Inventario" DesVar record
' for the store, take NumeroInventario, DataInventario and Note from it, and call visualizzaDati.
' The final lines enabling the size, colour and season inputs run whatever happens inside the Try.
Imports System.Collections.Generic
Imports DorvoRio.fendalia.common
Imports DorvoRio.Manager
Imports Janus.Windows.GridEX
Imports System.Windows.Forms
Imports Janus.Windows.UI.CommandBars


Partial Public Class viewInventario
    Inherits viewBase


    Private Sub viewInventario_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Do That to have a VS2005 style in each part
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        ' The main form's menu is switched off through AbilitazioneMenu(False) as soon as this
        ' view loads.
        frmDorvoRio.AbilitazioneMenu(False)

        'Printing
        PageSetupDialog1.Document = GridEXPrintDocument1
        ' Margins in System.Drawing.Printing are in hundredths of an inch, so 50 gives half an
        ' inch on every side of the landscape grid printout.
        PageSetupDialog1.PageSettings.Margins.Bottom = 50
        PageSetupDialog1.PageSettings.Margins.Top = 50
        PageSetupDialog1.PageSettings.Margins.Left = 50
        PageSetupDialog1.PageSettings.Margins.Right = 50
        PageSetupDialog1.PageSettings.Landscape = True

        'Loading Configuration
        chkEscludiUltimaPCK.Checked = CFGManager.EscludiUltimaPLInventario
        chkRaggruppo.Checked = CFGManager.RaggruppaInventario
        chkSommaQtaImportate.Checked = CFGManager.SommaQtaInventariate

        cmdBarLibri.Visible = CFGManager.ModalitaLibri

        ' CaricaNegozi runs outside the Try, so an exception here is not caught by the Catch
        ' below.
        Me.CaricaNegozi()

        Try
            ' The size and colour lists are filled before the default values are assigned, so
            ' those values are set on combos that already hold their items.
            Me.caricaTaglieColori()

            'Where Is Disabled ...
            If CFGManager.DisabilitaTagliaColore Then
                Me.cmbTaglia.Value = CFGManager.TagliaDefault
                Me.cmbColore.Value = CFGManager.ColoreDefault
            End If

            'Stagioni
            caricaStagioniArticoli()


            ' This comes after caricaStagioniArticoli so that every season row just loaded starts
            ' out checked.
            Me.grdStagioni.CheckAllRecords()

            ' ToUpper makes the match case-insensitive: "server"/"Server" selects the central
            ' layout. Modalita "SERVER" with IDNegozio "N01" falls to the read/write store layout,
            ' and "CLIENT" gives the read-only one. Any other Modalita matches neither branch, so
            ' no grid setup is done and no data is loaded.
            If CFGManager.Modalita.ToUpper = "SERVER" And CFGManager.IDNegozio.ToUpper = "SERVER" Then
                'Gestione Magazzino Server Centrale
                Me.checkNegozio.Checked = False
                Me.checkNegozio.Enabled = True
                Me.cmbIDNegozio.Enabled = False
                ' In central mode no store is fixed: IDNegozio is empty, cmbIDNegozio is locked,
                ' and checkNegozio is left unchecked but usable. This branch does not call
                ' visualizzaDati.
                Me.IDNegozio = ""
                Me.cmdNuovoInventario.Enabled = Janus.Windows.UI.InheritableBoolean.False
                Me.cmdImportaFileInventario.Enabled = Janus.Windows.UI.InheritableBoolean.False
                Me.cmdCompletaInventario.Enabled = Janus.Windows.UI.InheritableBoolean.True
                Me.cmdConfrontaGiacenza.Enabled = Janus.Windows.UI.InheritableBoolean.True
                Me.cmdEsportaAnagrafica.Enabled = Janus.Windows.UI.InheritableBoolean.True
                Me.UiButton2.Enabled = True
                Me.UiGroupBox1.Visible = True


                'Formato Condizionale
                For Each fc As Janus.Windows.GridEX.GridEXFormatCondition In Me.grdMovInv.RootTable.FormatConditions
                    fc.Enabled = True
                Next

                ' In central mode every descriptive column is editable as text, but GiacenzaInData
                ' stays read-only in all three layouts.
                Me.grdMovInv.RootTable.Columns("BarCode").EditType = EditType.TextBox
                Me.grdMovInv.RootTable.Columns("Codice").EditType = EditType.TextBox
                Me.grdMovInv.RootTable.Columns("TG").EditType = EditType.TextBox
                Me.grdMovInv.RootTable.Columns("CL").EditType = EditType.TextBox
                Me.grdMovInv.RootTable.Columns("Anno").EditType = EditType.TextBox
                Me.grdMovInv.RootTable.Columns("Stagione").EditType = EditType.TextBox
                Me.grdMovInv.RootTable.Columns("Descrizione").EditType = EditType.TextBox
                Me.grdMovInv.RootTable.Columns("Prezzo").EditType = EditType.TextBox
                Me.grdMovInv.RootTable.Columns("Quantita").EditType = EditType.TextBox
                Me.grdMovInv.RootTable.Columns("GiacenzaInData").EditType = EditType.NoEdit

                Me.grdMovInv.RootTable.Columns("Anno").HideWhenGrouped = InheritableBoolean.False
                Me.grdMovInv.RootTable.Columns("Stagione").HideWhenGrouped = InheritableBoolean.False

                'Colonne Visibili
                Me.grdMovInv.RootTable.Columns("GiacenzaIndata").Visible = True
                Me.grdMovInv.RootTable.Columns("StagioneAcq").Visible = True
                Me.grdMovInv.RootTable.Columns("chk").Visible = True
                Me.grdMovInv.RootTable.Columns("chkQtaOK").Visible = True

                Me.grdMovInv.RootTable.Columns("BarCode").Visible = False
                Me.grdMovInv.RootTable.Columns("TG").Visible = False
                Me.grdMovInv.RootTable.Columns("CL").Visible = False
                Me.grdMovInv.RootTable.Columns("Anno").Visible = False
                Me.grdMovInv.RootTable.Columns("Stagione").Visible = False
                Me.grdMovInv.RootTable.Columns("Descrizione").Visible = True
                Me.grdMovInv.RootTable.Columns("Prezzo").Visible = False
                Me.grdMovInv.RootTable.Columns("ShiftValue").Visible = False

                ' In central mode rows cannot be deleted, but they can in the SERVER-with-store
                ' layout.
                Me.grdMovInv.AllowDelete = InheritableBoolean.False


                'Abilito la Combo Negozio nella Toolbar filtro
                Me.FiltraPerNegozio.Enabled = Janus.Windows.UI.InheritableBoolean.True

            Else
                'Gestione Magazzino Singolo Negozio
                If CFGManager.Modalita.ToUpper = "CLIENT" OrElse (CFGManager.Modalita.ToUpper = "SERVER" And CFGManager.IDNegozio.ToUpper <> "SERVER") Then
                    ' In both store-bound layouts the store filter is forced on and locked to the
                    ' configured IDNegozio.
                    Me.checkNegozio.Checked = True
                    Me.checkNegozio.Enabled = False
                    Me.IDNegozio = CFGManager.IDNegozio
                    Me.cmdViewMain.Enabled = True
                    Me.cmdNuovoInventario.Enabled = Janus.Windows.UI.InheritableBoolean.True
                    Me.cmdImportaFileInventario.Enabled = Janus.Windows.UI.InheritableBoolean.True
                    Me.cmdEsportaAnagrafica.Enabled = Janus.Windows.UI.InheritableBoolean.True
                    ' CLIENT is the restricted layout: complete/compare commands are off and only
                    ' Prezzo and Quantita stay editable. The stock-comparison columns are hidden
                    ' and the format conditions are switched off.
                    If CFGManager.Modalita.ToUpper = "CLIENT" Then
                        Me.cmdCompletaInventario.Enabled = Janus.Windows.UI.InheritableBoolean.False
                        Me.cmdConfrontaGiacenza.Enabled = Janus.Windows.UI.InheritableBoolean.False
                        Me.UiButton2.Enabled = False
                        'Read Only
                        Me.grdMovInv.RootTable.Columns("BarCode").EditType = EditType.NoEdit
                        Me.grdMovInv.RootTable.Columns("Codice").EditType = EditType.NoEdit
                        Me.grdMovInv.RootTable.Columns("TG").EditType = EditType.NoEdit
                        Me.grdMovInv.RootTable.Columns("CL").EditType = EditType.NoEdit
                        Me.grdMovInv.RootTable.Columns("Anno").EditType = EditType.NoEdit
                        Me.grdMovInv.RootTable.Columns("Stagione").EditType = EditType.NoEdit
                        Me.grdMovInv.RootTable.Columns("Descrizione").EditType = EditType.NoEdit
                        Me.grdMovInv.RootTable.Columns("Prezzo").EditType = EditType.TextBox
                        Me.grdMovInv.RootTable.Columns("Quantita").EditType = EditType.TextBox
                        Me.grdMovInv.RootTable.Columns("GiacenzaInData").EditType = EditType.NoEdit


                        Me.grdMovInv.RootTable.Columns("Anno").HideWhenGrouped = InheritableBoolean.False
                        Me.grdMovInv.RootTable.Columns("Stagione").HideWhenGrouped = InheritableBoolean.False

                        'Colonne Visibili
                        Me.grdMovInv.RootTable.Columns("GiacenzaIndata").Visible = False
                        Me.grdMovInv.RootTable.Columns("StagioneAcq").Visible = False
                        Me.grdMovInv.RootTable.Columns("chk").Visible = False
                        Me.grdMovInv.RootTable.Columns("chkQtaOK").Visible = False

                        Me.grdMovInv.RootTable.Columns("BarCode").Visible = False
                        Me.grdMovInv.RootTable.Columns("TG").Visible = False
                        Me.grdMovInv.RootTable.Columns("CL").Visible = False
                        Me.grdMovInv.RootTable.Columns("Anno").Visible = False
                        Me.grdMovInv.RootTable.Columns("Stagione").Visible = False
                        Me.grdMovInv.RootTable.Columns("Descrizione").Visible = True
                        Me.grdMovInv.RootTable.Columns("Prezzo").Visible = False
                        Me.grdMovInv.RootTable.Columns("ShiftValue").Visible = False

                        Me.grdMovInv.AllowDelete = InheritableBoolean.False

                        Me.UiGroupBox1.Visible = False

                        'Formato Condizionale
                        For Each fc As Janus.Windows.GridEX.GridEXFormatCondition In Me.grdMovInv.RootTable.FormatConditions
                            fc.Enabled = False
                        Next

                    Else
                        ' SERVER bound to one store gets the same grid setup as central mode, plus
                        ' row deletion and the new/import commands.
                        Me.cmdCompletaInventario.Enabled = Janus.Windows.UI.InheritableBoolean.True
                        Me.cmdConfrontaGiacenza.Enabled = Janus.Windows.UI.InheritableBoolean.True
                        Me.UiButton2.Enabled = True
                        Me.grdMovInv.AllowDelete = InheritableBoolean.True


                        'Read/Write
                        Me.grdMovInv.RootTable.Columns("BarCode").EditType = EditType.TextBox
                        Me.grdMovInv.RootTable.Columns("Codice").EditType = EditType.TextBox
                        Me.grdMovInv.RootTable.Columns("TG").EditType = EditType.TextBox
                        Me.grdMovInv.RootTable.Columns("CL").EditType = EditType.TextBox
                        Me.grdMovInv.RootTable.Columns("Anno").EditType = EditType.TextBox
                        Me.grdMovInv.RootTable.Columns("Stagione").EditType = EditType.TextBox
                        Me.grdMovInv.RootTable.Columns("Descrizione").EditType = EditType.TextBox
                        Me.grdMovInv.RootTable.Columns("Prezzo").EditType = EditType.TextBox
                        Me.grdMovInv.RootTable.Columns("Quantita").EditType = EditType.TextBox
                        Me.grdMovInv.RootTable.Columns("GiacenzaInData").EditType = EditType.NoEdit

                        Me.grdMovInv.RootTable.Columns("Anno").HideWhenGrouped = InheritableBoolean.False
                        Me.grdMovInv.RootTable.Columns("Stagione").HideWhenGrouped = InheritableBoolean.False

                        'Colonne Visibili
                        Me.grdMovInv.RootTable.Columns("GiacenzaIndata").Visible = True
                        Me.grdMovInv.RootTable.Columns("StagioneAcq").Visible = True
                        Me.grdMovInv.RootTable.Columns("chk").Visible = True
                        Me.grdMovInv.RootTable.Columns("chkQtaOK").Visible = True

                        Me.grdMovInv.RootTable.Columns("BarCode").Visible = False
                        Me.grdMovInv.RootTable.Columns("TG").Visible = False
                        Me.grdMovInv.RootTable.Columns("CL").Visible = False
                        Me.grdMovInv.RootTable.Columns("Anno").Visible = False
                        Me.grdMovInv.RootTable.Columns("Stagione").Visible = False
                        Me.grdMovInv.RootTable.Columns("Descrizione").Visible = True
                        Me.grdMovInv.RootTable.Columns("Prezzo").Visible = False
                        Me.grdMovInv.RootTable.Columns("ShiftValue").Visible = False

                        Me.UiGroupBox1.Visible = True

                        'Formato Condizionale
                        For Each fc As Janus.Windows.GridEX.GridEXFormatCondition In Me.grdMovInv.RootTable.FormatConditions
                            fc.Enabled = True
                        Next


                    End If
                    ' Per-store filtering in the toolbar is only available in central mode,
                    ' because both of these layouts are pinned to one store.
                    Me.FiltraPerNegozio.Enabled = Janus.Windows.UI.InheritableBoolean.False

                    Dim DesvarManager As New DesvarManager
                    ' The "Inventario" entries stored for this store decide the current inventory.
                    ' Only the first entry returned is used.
                    Dim lista As List(Of DesvarManager.DesVar) = DesvarManager.leggi("Inventario", CFGManager.IDNegozio)

                    ' With no stored entry, a new inventory is started dated today as yyyyMMdd,
                    ' e.g. 15 July 2011 gives "2011" & "07" & "15" = "20110715". PadLeft keeps
                    ' month and day at two digits.
                    If lista Is Nothing OrElse lista.Count = 0 Then
                        'E' Passato usando il Formato YYYYMMDD es. 20110715
                        DataInventario = CStr(Now.Date.Year).PadLeft(4, "0"c) _
                                                      & CStr(Now.Date.Month).PadLeft(2, "0"c) _
                                                      & CStr(Now.Date.Day).PadLeft(2, "0"c)


                        ' The description is saved as date followed by a tab, i.e. "20110715" &
                        ' vbTab. A later load then splits it into the date and an empty note,
                        ' exactly as the Else branch expects.
                        Dim Dv As New DesvarManager.DesVar("Inventario", CFGManager.IDNegozio, DataInventario & vbTab, 0, 0, "", "")
                        DesvarManager.nuovo(Dv)

                        Me.IDNegozio = CFGManager.IDNegozio
                        ' A freshly created inventory starts at number 0.
                        Me.NumeroInventario = 0
                        Me.DataInventario = DataInventario
                        Me.Note = ""

                    Else
                        Me.IDNegozio = CFGManager.IDNegozio
                        Me.NumeroInventario = lista(0).Sequenza
                        ' Descrizione holds "date<tab>note"; index 0 is the date and index 1 the
                        ' note. A description without a tab makes index 1 fail, and the Catch
                        ' below handles that.
                        Me.DataInventario = Split(lista(0).Descrizione, vbTab)(0)
                        Me.Note = Split(lista(0).Descrizione, vbTab)(1)

                    End If


                    ' Cell (1,1) of the layout is shown at 156 pixels, and the same 156 is taken
                    ' from the control at (0,0), so the combined width stays the same.
                    Me.LayMovInv.GetControlFromPosition(1, 1).Visible = True
                    Me.LayMovInv.GetControlFromPosition(0, 0).Width -= 156
                    Me.LayMovInv.GetControlFromPosition(1, 1).Width = 156

                    ' The article filter is cleared before loading, so the first view is not
                    ' narrowed to one article.
                    Me.CodiceArticolo = ""

                    ' Vista is set to 1 to match the first argument passed to visualizzaDati. The
                    ' load uses the store and inventory number resolved just above.
                    Me.Vista = 1
                    'Vista Cronologica Negozio/IDMov

                    Me.visualizzaDati(1, Me.IDNegozio, Me.NumeroInventario, True, "")


                End If
            End If



        Catch ex As Exception
            ' Errors are logged and shown, but the form stays open, possibly only partly
            ' configured, and execution continues after the Try.
            MyLog.SystemError("viewInventario", "Errore in caricamento dati Magazzino", ex)
            MsgBox("Errore in caricamento dati Magazzino")
        Finally
            ' Finally puts the cursor back even when loading failed.
            Cursor.Current = Cursors.Default
        End Try


        'nelle modalita CLIENT e SERVER_NEGOZIO X altre resettare i parametri solo in lettura 
        'perche c'is POINTPAD
        Me.cmbColore.Enabled = Not CFGManager.DisabilitaTagliaColore
        ' This runs in every mode and after any error. When DisabilitaTagliaColore is set, the
        ' combos keep the defaults assigned earlier and cannot be changed.
        Me.cmbTaglia.Enabled = Not CFGManager.DisabilitaTagliaColore

        ' The season inputs follow DisabilitaStagione in the same way, independently of the
        ' size/colour flag.
        Me.txtAnno.Enabled = Not CFGManager.DisabilitaStagione
        Me.cmbStagione.Enabled = Not CFGManager.DisabilitaStagione
    End Sub


End Class
