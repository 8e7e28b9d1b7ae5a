Imports Janus.Data
Imports Janus.Windows.GridEX
Imports System.Linq
Imports DorvoRio.fendalia.common
Imports Janus.Windows.UI.CommandBars
Imports Janus.Windows.UI.StatusBar
Imports Janus.Windows.GridEX.EditControls
Imports DorvoRio.Manager.PLManager
Imports DorvoRio.DocumentiManager


Partial Public Class viewCreaPL
    Inherits viewBase

    Dim IDTSel As Integer = 0
    Dim validaDati As Boolean = True
    Dim cancellaDati As Boolean = False

    ' parametri del numerodocumento e numeroviaggio
    Dim startKey As Integer = 0
    Dim lenViaggio As Integer = 4
    Dim lenDDT As Integer = 7

    Dim charNonOK() As Char = New Char() {"_"c, "."c, ","c}
    Dim VisibleColsArticoloTaglia() As Boolean = New Boolean() {True, True, False, True}
    Dim VisibleColsArticoloTagliaColore() As Boolean = New Boolean() {True, True, True, False, True}

    Public Sub New()

        Try
            ' La chiamata è richiesta da Progettazione.
            InitializeComponent()

            ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
            ctx = New DocumentiDataContext
            ' The mode is compared in upper case, so "client" in any casing hides import.
            If Manager.CFGManager.Modalita.ToUpper = "CLIENT" Then
                Me.btnImporta.Visible = False
                Me.cmdImportaPL.Enabled = Janus.Windows.UI.InheritableBoolean.False
            End If

            ' lettura delle impostazioni sulla lunghezza dei numeri documenti e viaggi
            Dim cfgFile As New XMLFileConfig(Application.StartupPath + "\ConfigurationFiles\PLCfg.xml")

            Dim parametri As New GesCfgParam
            Dim pl As New Manager.PLManager
            ' When a key is missing from the file, the default lengths of 4 and 7 are kept.
            If parametri.AssegnaParametroStr(pl.NUMVIAGGIO, "NUMVIAGGIO", cfgFile) Then
                parametri.SplitKeyForString(pl.NUMVIAGGIO, pl.SEPARATORE(0), startKey, lenViaggio)
            End If
            If parametri.AssegnaParametroStr(pl.NUMDDT, "NUMDDT", cfgFile) Then
                parametri.SplitKeyForString(pl.NUMDDT, pl.SEPARATORE(0), startKey, lenDDT)
            End If

            ' assegnamento dei limiti
            Me.NumeroDocumentoEditBox.MaxLength = lenDDT
            Me.NumeroViaggioEditBox.MaxLength = lenViaggio
        Catch ex As Exception
            ' Errors are logged and the view is still created, possibly with the default lengths.
            MyLog.SystemError("viewCreaPL", "Errore in creazione finestra", ex)
        End Try
    End Sub

    Private Sub CaricaNegozi()
        Dim lstNegLst As List(Of Manager.NegoziManager.Negozio) = Nothing
        Dim lstNeg As New Manager.NegoziManager
        Try
            lstNegLst = lstNeg.ListaNegozi(False, False)
            cmbIDNegozio.Clear()
            Me.cmbIDNegozio.DataSource = lstNegLst
            ' The same shop list feeds both the picker and the grid drop-down, so both offer the
            ' same choices.
            CType(Me.gridDocumenti.DropDowns("Negozio"), GridEXDropDown).SetDataBinding(lstNegLst, "Negozio")
        Catch ex As Exception

        Finally
            ' Clearing the locals does not unbind the list from the controls.
            lstNegLst = Nothing
            lstNeg = Nothing
        End Try
    End Sub

    Private Sub CaricaFornitori()
        Dim lstClientiLst As List(Of Manager.ClientiManager.Cliente) = Nothing
        Dim lstFornitori As New Manager.ClientiManager
        Try
            lstClientiLst = lstFornitori.leggiClienti(Manager.ClientiManager.TipoCliente.Fornitore)
            cmbFornitore.Clear()
            Me.cmbFornitore.DataSource = lstClientiLst
            CType(Me.gridDocumenti.DropDowns("Fornitore"), GridEXDropDown).SetDataBinding(lstClientiLst, "Fornitore")
        Catch ex As Exception

        Finally
            lstClientiLst = Nothing
            lstFornitori = Nothing
        End Try
    End Sub


    Private Sub gridRighe_AddingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gridRighe.AddingRecord
        ' A row counts as untouched when its quantity is zero or still equals the configured
        ' default quantity for packing lists and orders.
        Dim rigaNonValida As Boolean = CInt(gridRighe.GetValue("Quantita")) = 0 OrElse CInt(gridRighe.GetValue("Quantita")) = Manager.CFGManager.QtaDefaultInCreaPLeOrdini
        ' With size and colour enabled, an untouched row with neither size nor colour filled in is
        ' treated as empty.
        Dim tagliaVal As Boolean = If(rigaNonValida AndAlso Manager.CFGManager.DisabilitaTagliaColore = False AndAlso gridRighe.GetValue("Taglia") Is Nothing AndAlso gridRighe.GetValue("Colore") Is Nothing,
                     True, False)
        ' With size and colour disabled, an untouched row whose size and colour still hold the
        ' configured defaults is treated as empty.
        Dim tagliaDefault As Boolean = If(rigaNonValida AndAlso Manager.CFGManager.DisabilitaTagliaColore = True AndAlso gridRighe.GetValue("Taglia").ToString() = Manager.CFGManager.TagliaDefault AndAlso
                    gridRighe.GetValue("Colore").ToString = Manager.CFGManager.ColoreDefault,
                     True, False)

        ' Empty rows are dropped instead of validated, so leaving a blank new row does not raise
        ' validation errors.
        If rigaNonValida AndAlso (tagliaVal Or tagliaDefault) Then
            ' l'utente sta tentando di cancellare una riga appena aggiunta senza aver inserito codice e taglia

            Try
                e.Cancel = True
                ' The flag is raised only while the edit is being cancelled, and the Finally block
                ' clears it even if a cancel call throws.
                cancellaDati = True
                gridRighe.GetRow.CancelEdit()
                gridRighe.CancelCurrentEdit()
            Finally
                cancellaDati = False
            End Try
        Else
            Try
                ' The inverse of the "force existing articles" checkbox is passed to the row
                ' validation.
                If Not validaRiga(Not chkForzaArticoliEsistenti.Checked) Then
                    e.Cancel = True
                Else
                    ' verifica se è stato inserito un'articolo di ns. produzione. in tal caso, non è presente 
                    ' nei documenti di rifornimento. va inserito come articolo nuovo
                    Dim ArticoloRiga As String = CStr(gridRighe.GetValue("Articolo"))
                    Dim TagliaRiga As String = CStr(gridRighe.GetValue("Taglia"))
                    Dim ColoreRiga As String = If(gridRighe.GetValue("Colore") Is Nothing, Nothing, gridRighe.GetValue("Colore").ToString())


                    ' An article is matched on code, size and colour together; the first match is
                    ' used.
                    Dim NuovoArticolo = (From art In lstArticoli
                                         Where art.Articolo = ArticoloRiga AndAlso art.Taglia = TagliaRiga AndAlso art.Colore = ColoreRiga
                                         Select art).FirstOrDefault

                    ' An unknown article is built from the row cells, with missing text fields set
                    ' to an empty string and missing original price and discount set to zero.
                    If NuovoArticolo Is Nothing Then

                        NuovoArticolo = New Articolo(
                                ArticoloRiga,
                                TagliaRiga,
                                ColoreRiga,
                                If(gridRighe.GetValue("Descrizione") Is Nothing, "", gridRighe.GetValue("Descrizione").ToString),
                                If(gridRighe.GetValue("Barcode") Is Nothing, "", gridRighe.GetValue("Barcode").ToString),
                                CDec(gridRighe.GetValue("costo")),
                                CDec(gridRighe.GetValue("Prezzo")),
                                If(gridRighe.GetValue("Marchio") Is Nothing, "", gridRighe.GetValue("Marchio").ToString),
                                If(gridRighe.GetValue("Reparto") Is Nothing, "", gridRighe.GetValue("Reparto").ToString),
                                If(gridRighe.GetValue("Gruppo") Is Nothing, "", gridRighe.GetValue("Gruppo").ToString),
                                If(gridRighe.GetValue("Famiglia") Is Nothing, "", gridRighe.GetValue("Famiglia").ToString),
                                If(gridRighe.GetValue("Sesso") Is Nothing, "", gridRighe.GetValue("Sesso").ToString),
                                If(gridRighe.GetValue("Fascia") Is Nothing, "", gridRighe.GetValue("Fascia").ToString),
                                If(gridRighe.GetValue("Continuativo") Is Nothing, "", gridRighe.GetValue("Continuativo").ToString),
                                If(gridRighe.GetValue("Anno") Is Nothing, "", gridRighe.GetValue("Anno").ToString),
                                If(gridRighe.GetValue("Stagione") Is Nothing, "", gridRighe.GetValue("Stagione").ToString),
                                If(gridRighe.GetValue("Modello") Is Nothing, "", gridRighe.GetValue("Modello").ToString),
                                If(gridRighe.GetValue("Composizione") Is Nothing, "", gridRighe.GetValue("Composizione").ToString),
                                If(gridRighe.GetValue("PrezzoOriginale") Is Nothing, 0D, CDec(gridRighe.GetValue("PrezzoOriginale").ToString)),
                                If(gridRighe.GetValue("Sconto") Is Nothing, 0, CInt(gridRighe.GetValue("sconto").ToString))
                            )

                        ' The new article is added to the list and the articles are reloaded, so a
                        ' later row with the same code, size and colour finds it instead of
                        ' creating it again.
                        lstArticoli.Add(NuovoArticolo)
                        caricaArticoli()
                    End If
                    ultimoArticolo = NuovoArticolo
                End If
            Catch ex As Exception
                ' On error the message is shown and logged, but the add is not cancelled.
                frmDorvoRio.segnalaErrore(ex.Message)
                MyLog.SystemError("viewCreaPL", "Errore nell'inserimento di una nuova riga celle", ex)
            End Try
        End If

        ' Totals are recalculated on every path, including a dropped or rejected row.
        RicalcolaTotaliDocumento()
    End Sub

    ''' <summary>
    ''' A changed row is validated as a new one is in gridRighe_AddingRecord, and the totals
    ''' follow.
    ''' </summary>
    Private Sub gridRighe_UpdatingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gridRighe.UpdatingRecord
        If Not validaRiga(Not chkForzaArticoliEsistenti.Checked) Then
            e.Cancel = True
        End If
        RicalcolaTotaliDocumento()
    End Sub

    Private Sub gridRighe_CellUpdated(ByVal sender As Object, ByVal e As ColumnActionEventArgs) Handles gridRighe.CellUpdated
        RicalcolaTotaliDocumento()
    End Sub

    Private Sub gridDocumenti_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridDocumenti.SelectionChanged
        If DOCTBindingSource.Current IsNot Nothing Then
            IDTSel = CType(DOCTBindingSource.Current, DocumentiT).ID
        End If
    End Sub

    Private Sub gridDocumenti_FilterApplied(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridDocumenti.FilterApplied
        gridDocumenti.MoveLast()
    End Sub

End Class
