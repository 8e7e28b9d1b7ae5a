' Handles every ribbon command on the main form. Before acting on a command, it makes sure the
' shared CurrentView host exists and prepares the view panel for single-receipt or multi-receipt
' mode. It then switches on the command key. Most keys load a named view into objCurrentView, and
' others open a modal dialog and dispose it afterwards. Report keys open a filter dialog and, only
' on OK, load viewReports and pass the chosen values to avvia, often packing extra options into
' one semicolon-joined string. The handler reads and writes the form's shared state:
' objCurrentView, objCurrentViewShow, negozio, tipoClienteAnagrafica, ValutoStatoMemoria and the
' window title.
Imports System.Data.OleDb
Imports System.Net.Mail
Imports Janus.Windows.GridEX
Imports Janus.Windows.UI.CommandBars
Imports Janus.Windows.UI.Dock
Imports Janus.Windows.UI.Tab
Imports AutoUpdate
Imports CrystalDecisions.Shared
Imports System.Security.Permissions
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

Imports com.SelvaZa.Utilities.StringUtils
Imports DorvoRio.Manager
Imports System.ServiceProcess
Imports System.Management
Imports System.ServiceModel
Imports DorvoRio.Functions

Partial Public Class frmDorvoRio
    Inherits System.Windows.Forms.Form


#Region " Sezione Eventi GUI "

    ''' <summary>
    ''' The steps run in a fixed order: first the view host is ensured, then the panel is set up for
    ''' the receipt mode, then the command-specific action runs. Because of this order, every case
    ''' below can use objCurrentView without checking for Nothing.
    ''' </summary>
    Public Sub Ribbon1_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles Ribbon1.CommandClick
        ' The host is built on the first click only and then reused for every later command, so
        ' each LoadObjectView call below goes into the same container.
        If objCurrentView Is Nothing Then
            objCurrentView = New CurrentView(uiVistaPanelContainer, "DorvoRio.exe", VisualStyleManager1)
            Try
                ' If the loaded view is not a viewReports, CType throws; if myView is Nothing,
                ' calling precaricamento throws. Either exception is caught and ignored, so the
                ' first command still goes ahead.
                CType(objCurrentView.myView, viewReports).precaricamento()
            Catch ex As Exception
            End Try
        End If

        'SOLO SE LA GESTIONE E' MONOSCONTRINO
        If Not CFGManager.Multiscontrini Then
            ' In single-receipt mode every command, including NuovoSC, brings the view panel
            ' forward and selects it.
            uiVistaPanel.BringToFront()
            uiMainPanel.SelectedPanel = uiVistaPanel
            ' the view shown is the one the keys act on (frmDorvoRio_KeyDown), as scaricaTabViste sets it with more receipts
            objCurrentViewShow = objCurrentView

            'controlla se siamo sui multiscontrini manda la chiusura 
        ElseIf e.Command.Key <> "NuovoSC" Then
            ' NuovoSC is left out here because its own case below calls caricaTabViste to open a
            ' receipt tab. Every other key passes Nothing and True.
            scaricaTabViste(Nothing, True)
        End If
        ' The caption is hidden for every command, whatever the receipt mode.
        uiVistaPanel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.False

        ' Keys are matched as exact strings. A key that matches no case does nothing beyond the
        ' panel setup above.
        Select Case e.Command.Key
            Case "Sconti"

                ' The view is named by a string, so the compiler cannot check it. The same holds
                ' for every LoadObjectView call in this handler.
                objCurrentView.LoadObjectView("DorvoRio.viewGestioneSconti")


            Case "BarraDiStato"

                ' The command is cast to a ButtonCommand, and its Checked state is read after the
                ' click has toggled it, so the status bar follows the button.
                MainStatusBar.Visible = CType(e.Command, Janus.Windows.Ribbon.ButtonCommand).Checked

            Case "BarraDiMemoria"

                ' Both memory controls and the ValutoStatoMemoria flag take the same Checked
                ' value, so they are always switched on or off together.
                CCCTask.Visible = CType(e.Command, Janus.Windows.Ribbon.ButtonCommand).Checked
                CCCMemoria.Visible = CType(e.Command, Janus.Windows.Ribbon.ButtonCommand).Checked

                ValutoStatoMemoria = CType(e.Command, Janus.Windows.Ribbon.ButtonCommand).Checked


            Case "Informazioni"

                frmAbout.ShowDialog(Me)

            Case "btnRegistraSw"

                frmAboutVersioneLimitata.ShowDialog(Me)

            Case "Impostazioni"
                ' The title is rebuilt after the settings dialog closes, because the dialog can
                ' change the shop, mode, database type or season that the title shows.
                frmImpostazioni.ShowDialog(Me)


                ' The comparison uses ToUpper, so "server" and "Server" count as SERVER too.
                If CFGManager.IDNegozio.ToUpper <> "SERVER" Then

                    Try
                        Dim gestore As New Manager.NegoziManager

                        ' The shop record is read again from the current IDNegozio, so the title
                        ' reflects the settings just saved.
                        negozio = gestore.leggiNegozio(CFGManager.IDNegozio)
                        If negozio IsNot Nothing Then
                            ' If leggiNegozio returns Nothing, the title keeps its old text. The
                            ' season drops every "C", so for example "C12" becomes "12".
                            Me.Text = "DorvoRio - " & CFGManager.Modalita & " (" & CFGManager.TipoDB & ") - ( Vers.: " & My.Application.Info.Version.ToString & " ) - " & _
                                       negozio.IDNegozio & " " & negozio.Descrizione & " - Stagione di Vendita " & CFGManager.StagioneCorrente.Replace("C", "")
                        End If

                        gestore = Nothing
                    Catch ex As Exception
                        ' If the lookup fails, the exception is swallowed and negozio is cleared,
                        ' so code that reads negozio later sees no shop rather than a stale one.
                        negozio = Nothing
                    End Try

                Else
                    If CFGManager.IDNegozio.ToUpper <> "SERVER" AndAlso negozio IsNot Nothing Then
                        Me.Text = "DorvoRio - " & CFGManager.Modalita & " (" & CFGManager.TipoDB & ") - ( Vers.: " & My.Application.Info.Version.ToString & " ) - " & _
                                    negozio.IDNegozio & " " & negozio.Descrizione & " - Stagione di Vendita " & CFGManager.StagioneCorrente.Replace("C", "")
                    Else
                        ' This branch is reached only when the ID is SERVER, so the title set here
                        ' is the shop-less form.
                        Me.Text = "DorvoRio - " & CFGManager.Modalita & " (" & CFGManager.TipoDB & ") - ( Vers.: " & My.Application.Info.Version.ToString & " ) - Stagione di Vendita " & CFGManager.StagioneCorrente.Replace("C", "")
                    End If
                End If

            Case "Esci"


                ' Closing the main form goes through its normal closing events; nothing else in
                ' this handler runs for this key.
                Me.Close()

            Case "MostraPL"
                objCurrentView.LoadObjectView("DorvoRio.viewVisualizzaPL")

            Case "ImportaPL"
                objCurrentView.LoadObjectView("DorvoRio.viewPackingList")

            Case "StoricoPL"
                objCurrentView.LoadObjectView("DorvoRio.viewArchivioPackingList")

            Case "DefinizioniTR"
                ' The dialog is disposed right after ShowDialog returns, because a form shown
                ' modally is hidden rather than disposed when it closes. Every dialog case below
                ' follows the same pattern.
                Dim f As New frmDefinizioni(frmDefinizioni.tipoDefinizioni.Bolla)
                f.ShowDialog(Me)
                f.Dispose()

            Case "ScontaPL"
                objCurrentView.LoadObjectView("DorvoRio.viewScontaPackingList")

            Case "CreaPL"
                objCurrentView.LoadObjectView("DorvoRio.viewCreaPL")

            Case "ImportaORD"
                objCurrentView.LoadObjectView("DorvoRio.viewOrdini")

            Case "StoricoORD"
                objCurrentView.LoadObjectView("DorvoRio.viewArchivioOrdini")

            Case "CreaORD"
                objCurrentView.LoadObjectView("DorvoRio.viewCreaOrdine")

            Case "NuovoTR"
                objCurrentView.LoadObjectView("DorvoRio.viewTrasferimenti")

            Case "CaricaTR"
                objCurrentView.LoadObjectView("DorvoRio.viewArchivioTrasferimenti")

            Case "AssegnaBL"
                objCurrentView.LoadObjectView("DorvoRio.viewAssociaTrasferimenti")

            Case "EsportaTR"
                objCurrentView.LoadObjectView("DorvoRio.viewBollaToPL")

            Case "NuovoSC"
                ' The empty table files are created before the receipt view is loaded, and only
                ' when the configuration asks for tables to be saved.
                If CFGManager.ScontriniSalvaTavoli Then
                    CreaFileTavoliVuoti()
                End If
                If CFGManager.Multiscontrini = False Then
                    objCurrentView.LoadObjectView("DorvoRio.viewScontrini")
                    Dim view As viewScontrini = CType(objCurrentView.myView, viewScontrini)
                    ' The cast relies on the line above having loaded viewScontrini. Tab number 0
                    ' marks the single receipt. A receipt cancelled in 'Dati Scontrino' has already
                    ' unloaded its view.
                    If view IsNot Nothing Then view.NumeroTabScontrino = 0
                Else

                    ' In multi-receipt mode a new receipt opens as a tab through caricaTabViste,
                    ' instead of replacing the single view.
                    caricaTabViste()

                End If

            Case "CaricaSC"
                objCurrentView.LoadObjectView("DorvoRio.viewArchivioScontrini")


            Case "StoricoTirelle"
                objCurrentView.LoadObjectView("DorvoRio.viewArchivioTirelle")

            Case "giacenzaWEB"
                objCurrentView.LoadObjectView("DorvoRio.viewGiacenzaWeb")

            Case "Aggiornamenti"

                ' An instance is created, but the update search is called through the class name.
                ' The instance is only disposed at the end of this case.
                Dim fAgg As frmAggiornamento = New frmAggiornamento()
                If Not (frmAggiornamento.CercaAggiornamenti(RemotePath)) Then
                    frmMsgBox.MostraMessaggio("Nessun aggiornamento disponibile!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                Else
                    ' When an update is available, the main form is closed. Close returns, so fAgg
                    ' is still disposed on the next line either way.
                    Me.Close()
                End If
                fAgg.Dispose()

            Case "Import"

                objCurrentView.LoadObjectView("DorvoRio.viewImport")

            Case "Export"

                objCurrentView.LoadObjectView("DorvoRio.viewExport")

            Case "SincronizzaDati"

                objCurrentView.LoadObjectView("DorvoRio.viewClientImportExport")

            Case "PreferenzeSC"

                objCurrentView.LoadObjectView("DorvoRio.viewPreferenzeSC")

            Case "AnagraficaArticoli"

                objCurrentView.LoadObjectView("DorvoRio.viewArticoli")

            Case "AnagraficaClienti"

                ' The customer type is set before the view is loaded, so anything that reads it
                ' while viewClienti loads sees Cliente here and Fornitore in the next case.
                tipoClienteAnagrafica = DorvoRio.Manager.ClientiManager.TipoCliente.Cliente
                objCurrentView.LoadObjectView("DorvoRio.viewClienti")

            Case "AnagraficaFornitori"

                tipoClienteAnagrafica = DorvoRio.Manager.ClientiManager.TipoCliente.Fornitore
                objCurrentView.LoadObjectView("DorvoRio.viewClienti")

            Case "AnagraficaNegozi"

                objCurrentView.LoadObjectView("DorvoRio.viewNegozi")

            Case "AnagraficaUtenti"

                objCurrentView.LoadObjectView("DorvoRio.viewUtenti")

            Case "Fidelity"

                objCurrentView.LoadObjectView("DorvoRio.viewFidelity")

            Case "SituazioneMG"

                objCurrentView.LoadObjectView("DorvoRio.viewMagazzino")

            Case "Backup"

                ' The backup runs in place; no view is loaded for this key.
                Backup()

            Case "btnCreaMoma"
                objCurrentView.LoadObjectView("DorvoRio.viewMoMa")

            Case "RettificheMG"

            Case "PreferenzeTR"
                objCurrentView.LoadObjectView("DorvoRio.viewPreferenzeTR")

            Case "btnInventario"
                objCurrentView.LoadObjectView("DorvoRio.viewInventario")

            Case "btnFatture"

                objCurrentView.LoadObjectView("DorvoRio.viewFatture")

            Case "btnStoricoFatture"

                objCurrentView.LoadObjectView("DorvoRio.viewArchivioFatture")

            Case "btnContatoreFatture"

                ' The invoice counters are shown by a method of this form rather than by a view.
                visualizzaContatoriFatture()


            Case "btnPreferenzaFAT"
                objCurrentView.LoadObjectView("DorvoRio.viewPreferenzeFatture")

            Case "FiltriStampe"
                ' DoEvents lets pending paint messages run first. The filter form is then shown
                ' modelessly, so it stays open next to the main form and is not disposed here.
                System.Windows.Forms.Application.DoEvents()
                frmFiltroGenerale.Show()


            Case "ForzaInvioTotaleScontrini"
                ' The resend dialog is shown through its class name and is not disposed in this
                ' case.
                frmReinvioScontrini.ShowDialog(Me)

            Case "DropDownCommand3"
                ' The receipts of the file are listed for the shops of this database.
                Dim dlgFile As New OpenFileDialog
                ' The user can pick a CSV file or any other file; RestoreDirectory puts the
                ' working directory back after the dialog closes.
                dlgFile.Filter = "File CSV|*.csv|Tutti i file|*.*"
                dlgFile.RestoreDirectory = True
                If dlgFile.ShowDialog = DialogResult.OK Then
                    ' The dialog gets the chosen path, ";" as the field separator and the list of
                    ' shop codes read from NegoziManager at this moment.
                    Dim fCSV As New dlgScontrinoCSV(dlgFile.FileName, ";", New Manager.NegoziManager().getListaCodiciNegozi())
                    fCSV.ShowDialog(Me)
                    fCSV.Dispose()
                End If

            Case "RicalcolaGiacenze"
                Dim ricalcoloGiacenze As New frmRicalcoloGiacenze
                ricalcoloGiacenze.ShowDialog(Me)
                ricalcoloGiacenze.Dispose()


            Case "btnVisualizzaMoMa"
                objCurrentView.LoadObjectView("DorvoRio.viewArchivioMoMa")


            Case "rptStampaOrdini"
                ' Every report case follows the same flow. The filter dialog runs first; only on
                ' OK is viewReports loaded and avvia called. On Cancel, the current view stays as
                ' it was.
                System.Windows.Forms.Application.DoEvents()

                Dim f As New frmStampaOrdini
                ' DoEvents processes pending messages, so the area behind the closed dialog
                ' repaints before the heavier report view loads.
                If f.ShowDialog = Windows.Forms.DialogResult.OK Then

                    objCurrentView.LoadObjectView("DorvoRio.viewReports")
                    ' Across this handler, avvia takes 21 arguments. The seventh is a free filter
                    ' or option string; the tenth is the detail level ("Articolo" or a value from
                    ' the dialog); the fourteenth is a row limit, 0 for most reports; the last
                    ' four are set only by the period statistics case.
                    CType(objCurrentView.myView, viewReports).avvia(f.NomeStampa, f.IDNegozio, f.Anno, f.Stagione, f.dataDa, f.dataA, f.FiltriAggiuntivi, False, f.UsaFiltri, "Articolo", False, "", "", 0, f.TipoPercentuale, Nothing, Nothing, False, False, False, False)
                End If
                f.Dispose()

            Case "rptStampaPackingList"
                Dim f As New frmStampaPackingList
                If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    System.Windows.Forms.Application.DoEvents()

                    objCurrentView.LoadObjectView("DorvoRio.viewReports")
                    ' Unlike the order report, this call passes True in the fifteenth argument
                    ' instead of the dialog's percentage type.
                    CType(objCurrentView.myView, viewReports).avvia(f.NomeStampa, f.IDNegozio, f.Anno, f.Stagione, f.dataDa, f.dataA, f.FiltroAggiuntivo, False, f.usaFiltriGenerali, "Articolo", False, "", "", 0, True, Nothing, Nothing, False, False, False, False)
                End If
                f.Dispose()

            Case "rptArticoliVenduti"
                Dim f As New frmStampaArticoliScontrini
                If f.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    System.Windows.Forms.Application.DoEvents()

                    objCurrentView.LoadObjectView("DorvoRio.viewReports")
                    ' A second DoEvents after the view load lets it finish painting before avvia
                    ' starts.
                    System.Windows.Forms.Application.DoEvents()

                    'parametro sulla stampa ordinata
                    CType(objCurrentView.myView, viewReports).avvia(f.NomeStampa, f.IDNegozio, "", "", f.dataDa, f.dataA, f.FiltroAggiuntivo, False, f.usaFiltriGenerali, "Articolo", False, "", "", 0, True, Nothing, f.Ordinato, False, False, False, False)
                End If
                f.Dispose()

            Case "rptScontrini"

                Dim f As New frmStampaScontrini
                If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    System.Windows.Forms.Application.DoEvents()

                    objCurrentView.LoadObjectView("DorvoRio.viewReports")
                    CType(objCurrentView.myView, viewReports).avvia(f.NomeStampa, f.IDNegozio, "", "", f.dataDa, f.dataA, f.FiltroAggiuntivo, False, f.usaFiltriGenerali, "Articolo", False, "", "", 0, True, Nothing, Nothing, False, False, False, False)
                End If
                f.Dispose()


            Case "rptStampaBollaIntestata"

                Dim f As New frmStampaBolla
                If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    System.Windows.Forms.Application.DoEvents()

                    objCurrentView.LoadObjectView("DorvoRio.viewReports")
                    ' The single delivery note uses its own entry point. The number and date are
                    ' turned into strings first, and the date uses the current culture's short
                    ' format.
                    CType(objCurrentView.myView, viewReports).avviaStampaSingolaBolla(f.NomeStampa, f.IDBolla, f.Ordinamento, f.Negozio, f.NumeroBolla.ToString, f.DataBolla.ToShortDateString, f.StampaImporto)

                End If
                f.Dispose()

            Case "rptStampaBolleTraNegozi"


                ' Both locals start as Nothing and are passed to the dialog's constructor. The
                ' report afterwards reads the filter from the dialog's own property, not from
                ' these locals.
                Dim filtroAggiuntivo As String = Nothing
                Dim filtroAggiuntivoStampa As String = Nothing

                Dim f As New frmStampaBolleNegozio(filtroAggiuntivo, filtroAggiuntivoStampa)
                If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                    System.Windows.Forms.Application.DoEvents()

                    objCurrentView.LoadObjectView("DorvoRio.viewReports")
                    CType(objCurrentView.myView, viewReports).avvia(f.NomeStampa, f.IDNegozio, f.Anno, f.Stagione, f.dataDa, f.dataA, f.FiltroAggiuntivo, False, f.usaFiltriGenerali, "Articolo", False, "", "", 0, True, Nothing, Nothing, False, False, False, False)

                End If
                f.Dispose()


            Case "rptGiacenzaClient"

                System.Windows.Forms.Application.DoEvents()

                Dim f As New frmStampaGiacenzaClient
                If f.ShowDialog() = Windows.Forms.DialogResult.OK Then

                    objCurrentView.LoadObjectView("DorvoRio.viewReports")
                    ' Year, season and both dates are passed as empty strings. The eighth argument
                    ' carries the size and colour choice instead of False.
                    CType(objCurrentView.myView, viewReports).avvia(f.NomeStampa, f.IDNegozio, "", "", "", "", f.FiltriAggiuntivi, f.conTagliaColore, f.UsaFiltri, "Articolo", False, "", "", 0, True, Nothing, Nothing, False, False, False, False)
                End If
                f.Dispose()


            Case "rptOrdinatoCaricato"
                Dim f As New frmStampaOrdinatoCaricato
                If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    System.Windows.Forms.Application.DoEvents()

                    objCurrentView.LoadObjectView("DorvoRio.viewReports")
                    ' This call has the same shape as the order report, but passes True in the
                    ' fifteenth argument.
                    CType(objCurrentView.myView, viewReports).avvia(f.NomeStampa, f.IDNegozio, f.Anno, f.Stagione, f.dataDa, f.dataA, f.FiltriAggiuntivi, False, f.UsaFiltri, "Articolo", False, "", "", 0, True, Nothing, Nothing, False, False, False, False)
                End If
                f.Dispose()

            Case "rptMoMa"
                Dim f As New frmStampaMoMa
                If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    System.Windows.Forms.Application.DoEvents()

                    objCurrentView.LoadObjectView("DorvoRio.viewReports")
                    ' The MoMa report passes the dialog's filter and general filter flag in the
                    ' same positions as the packing list report.
                    CType(objCurrentView.myView, viewReports).avvia(f.NomeStampa, f.IDNegozio, f.Anno, f.Stagione, f.dataDa, f.dataA, f.FiltroAggiuntivo, False, f.usaFiltriGenerali, "Articolo", False, "", "", 0, True, Nothing, Nothing, False, False, False, False)
                End If
                f.Dispose()


            Case "rptStoricoMovimenti"
                System.Windows.Forms.Application.DoEvents()

                Dim f As New frmStampaMovimentiArticoli
                If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    System.Windows.Forms.Application.DoEvents()

                    objCurrentView.LoadObjectView("DorvoRio.viewReports")
                    ' The nine movement options are joined with ";" in a fixed order, and each
                    ' Boolean becomes "True" or "False". An example start is
                    ' "True;False;False;True;…". Position is the only label for each value, so
                    ' reordering them changes their meaning. Here the tenth argument carries the
                    ' print type rather than "Articolo".
                    CType(objCurrentView.myView, viewReports).avvia("StoricoMovimenti", f.IDNegozio, "", "", Functions.DataToString(f.dtaDaData.Value, False), Functions.DataToString(f.dtaAData.Value, False), f.Vendite & ";" & f.Reso & ";" & f.Omaggio & ";" & f.PackingList & ";" & f.Carico & ";" & f.Scarico & ";" & f.Rettifiche & ";" & f.raggruppaPerData & ";" & f.Ordinamento, False, f.usaFiltriGenerali, f.TipoStampa, False, "", "", 0, True, Nothing, Nothing, False, False, False, False)
                End If
                f.Dispose()


            Case "rptInventario"
                System.Windows.Forms.Application.DoEvents()
                Dim f As New frmStampaInventario
                If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                    System.Windows.Forms.Application.DoEvents()

                    objCurrentView.LoadObjectView("DorvoRio.viewReports")
                    ' The report name comes from the dialog's TipoStampa, so this one case can
                    ' start different inventory reports. The seasonal flag, grouping and ordering
                    ' also come from the dialog.
                    CType(objCurrentView.myView, viewReports).avvia(f.TipoStampa, f.IDNegozio, f.Anno, f.Stagione, Functions.DataToString(f.dtaDaData.Value, False), Functions.DataToString(f.dtaAData.Value, False), f.FiltroAggiuntivo, False, f.usaFiltriGenerali, "Articolo", f.StampaStagionale, "", "", 0, True, f.RaggruppaPer, f.Ordinamento, False, False, False, False)
                End If
                f.Dispose()


            Case "rptGiacenzaNegozi"
                Dim f As New frmStampaGiacenzeNegozi
                If f.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    System.Windows.Forms.Application.DoEvents()

                    objCurrentView.LoadObjectView("DorvoRio.viewReports")
                    System.Windows.Forms.Application.DoEvents()

                    ' Only the end date is passed. The seventh argument carries the
                    ' show-zero-stock flag as text rather than a filter.
                    CType(objCurrentView.myView, viewReports).avvia("GiacenzaNegozi", f.IDNegozio, "", "", "", f.AData, f.mostraArticoliAzero.ToString, f.chkDettaglio.Checked, f.usaFiltriGenerali, f.DettaglioFinoA, False, "", "", 0, True, f.RaggruppaPer, f.OrdinaPer, False, False, False, False)
                End If
                f.Dispose()


            Case "rptRiepilogoNegozi"
                Dim f As New frmStampaRiepilogoNegozi
                If f.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    System.Windows.Forms.Application.DoEvents()

                    objCurrentView.LoadObjectView("DorvoRio.viewReports")
                    System.Windows.Forms.Application.DoEvents()

                    ' The summary flag travels as text in the option string, and the detail
                    ' checkbox fills the eighth argument.
                    CType(objCurrentView.myView, viewReports).avvia("RiepilogoNegozi", f.IDNegozio, f.Anno, f.Stagione, f.dataDa, f.dataA, f.stampaRiepilogativa.ToString, f.chkDettaglio.Checked, f.usaFiltriGenerali, f.DettaglioFinoA, False, "", "", 0, True, f.RaggruppaPer, f.OrdinaPer, False, False, False, False)
                End If
                f.Dispose()

            Case "rptPiuVendutoNegozi"
                Dim f As New frmStampaPiuVendutoNegozi
                If f.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    System.Windows.Forms.Application.DoEvents()

                    objCurrentView.LoadObjectView("DorvoRio.viewReports")
                    System.Windows.Forms.Application.DoEvents()

                    ' Four options are joined with ";" (sold, order, descending, reference shop),
                    ' and the dialog's row count fills the fourteenth argument in place of 0.
                    CType(objCurrentView.myView, viewReports).avvia("PiuVendutoNegozi", f.IDNegozio, "", "", f.dataDa, f.dataA, f.venduto.ToString & ";" & f.ordinamento & ";" & f.decrescente.ToString & ";" & f.negozioRiferimento.ToString, f.dettaglioTgColore, f.usaFiltriGenerali, "Articolo", False, "", "", f.numeroRighe, True, Nothing, Nothing, False, False, False, False)
                End If
                f.Dispose()

            Case "rptStatisticaPiuVenduto"
                Dim f As New frmStampaStatisticaPiuVenduto
                If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                    System.Windows.Forms.Application.DoEvents()

                    objCurrentView.LoadObjectView("DorvoRio.viewReports")
                    ' The shop slot is filled from f.negozio. The maximum rows per shop becomes
                    ' the row limit, so it caps the rows for each shop.
                    CType(objCurrentView.myView, viewReports).avvia("StatisticaPiuVenduto", f.negozio, f.Anno, f.Stagione, f.dataDA, f.dataA, f.venduto.ToString & ";" & f.ordinamento & ";" & f.decrescente.ToString, f.dettaglioTgColore, f.usaFiltriGenerali, "Articolo", f.StampaStagionale, "", "", f.NumeroMassimoRigaPerNegozio, True, Nothing, Nothing, False, False, False, False)
                End If
                f.Dispose()

            Case "rptVenditeCard"

                Dim filtroAggiuntivoStampa As String = Nothing
                Dim filtroAggiuntivo As String = Nothing

                ' The two Nothing locals are passed in the opposite order to the delivery notes
                ' case. Since both are Nothing, the order changes nothing here.
                Dim f As New frmStampaVenditeCard(filtroAggiuntivoStampa, filtroAggiuntivo)
                If f.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    System.Windows.Forms.Application.DoEvents()

                    objCurrentView.LoadObjectView("DorvoRio.viewReports")
                    System.Windows.Forms.Application.DoEvents()

                    ' The selected cards take the shop slot, and the option string is empty.
                    CType(objCurrentView.myView, viewReports).avvia("VenditeCard", f.Cards, "", "", f.dataDa, f.dataA, "", f.chkDettaglio.Checked, f.usaFiltriGenerali, f.DettaglioFinoA, False, "", "", 0, True, f.RaggruppaPer, f.OrdinaPer, False, False, False, False)
                End If
                f.Dispose()

            Case "rptStatisticaStagioneNelPeriodo"
                Dim f As New frmStampaStatisticaStagioneNelPeriodo
                If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                    System.Windows.Forms.Application.DoEvents()

                    objCurrentView.LoadObjectView("DorvoRio.viewReports")
                    System.Windows.Forms.Application.DoEvents()

                    ' Only this call fills the last four arguments and the two period dates. Its
                    ' option string always has 0, False and False as the second to fourth fields,
                    ' between the cost type and the summary type.
                    CType(objCurrentView.myView, viewReports).avvia("StagioneNelPeriodo", f.IDNegozio, f.Anno, f.Stagione, Functions.DataToString(f.DaData, False), Functions.DataToString(f.AData, False), f.TipoCosto & ";" & "0" & ";" & "False" & ";" & "False" & ";" & f.TipoRiepilogo & ";" & f.LayoutOrizzontale, f.conTagliaColore, f.usaFiltriGenerali, f.DettaglioFinoA, f.StampaStagionale, Functions.DataToString(f.PeriodoDaData, False), Functions.DataToString(f.PeriodoAData, False), 0, True, f.RaggruppaPer, f.OrdinaPer, f.NascondiImportoInVendutoNelPeriodo, f.NascondiValoreInVendutoNelPeriodo, f.StampaSoloArticoliVendutiNelPeriodo, f.VisualizzaDisponibilitaInVendutoNelPeriodo)
                End If
                f.Dispose()


            Case "rptStatisticaStagione"
                Dim f As New frmStampaStatisticaStagione
                If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                    System.Windows.Forms.Application.DoEvents()

                    objCurrentView.LoadObjectView("DorvoRio.viewReports")
                    ' Five options are joined: cost type, minimum stock, VAT-included flag,
                    ' selling-price flag and summary type. The percentage type comes from the
                    ' dialog here, not a fixed True.
                    CType(objCurrentView.myView, viewReports).avvia("StatisticaStagione", f.IDNegozio, f.Anno, f.Stagione, Functions.DataToString(f.dtaDaData.Value, False), Functions.DataToString(f.dtaAData.Value, False), f.TipoCosto & ";" & f.ScortaMinima & ";" & f.StampaConIva & ";" & f.StampaConPrezzoDiVendita & ";" & f.TipoRiepilogo, f.conTagliaColore, f.usaFiltriGenerali, f.DettaglioFinoA, f.StampaStagionale, "", "", 0, f.TipoPercentuale, f.RaggruppaPer, f.OrdinaPer, False, False, False, False)
                End If
                f.Dispose()

            Case "rptSvendite"
                Dim f As New frmStampaSvendite
                If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                    System.Windows.Forms.Application.DoEvents()

                    objCurrentView.LoadObjectView("DorvoRio.viewReports")
                    CType(objCurrentView.myView, viewReports).avvia("Svendite", f.IDNegozio, "", "", f.dataDa, f.dataA, "", f.conTagliaColore, f.usaFiltriGenerali, f.DettaglioFinoA, False, "", "", 0, True, f.RaggruppaPer, f.OrdinaPer, False, False, False, False)
                End If
                f.Dispose()

            Case "rptArticoliScontati"
                Dim f As New frmStampaArticoliScontati
                If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                    System.Windows.Forms.Application.DoEvents()

                    objCurrentView.LoadObjectView("DorvoRio.viewReports")
                    ' Eleven options are joined with ";", each Boolean as "True" or "False". The
                    ' order of the fields is the only thing that tells the values apart.
                    CType(objCurrentView.myView, viewReports).avvia("ArticoliScontati", f.IDNegozio, "", "", f.dataDa, f.dataA, f.raggruppaPerOperatore.ToString & ";" & f.EscludiDeduzioneTotale.ToString & ";" & f.QuantitaPerCompleto.ToString & ";" & f.ConsideraSoloArticoliScontati.ToString & ";" & f.ScontoMinimo.ToString & ";" & f.MostraSconto.ToString & ";" & f.raggruppaPerSconto.ToString & ";" & f.TipoCosto & ";" & f.escludiResiDaOperatore.ToString & ";" & f.ConsideraSoloPromozioni.ToString & ";" & f.StampaOrizzontale.ToString, f.conTagliaColore, f.usaFiltriGenerali, f.DettaglioFinoA, False, "", "", 0, True, f.RaggruppaPer, f.OrdinaPer, False, False, False, False)
                End If
                f.Dispose()

            Case "rptOrdinatoCaricatoVenduto"
                Dim f As New frmStampaOrdinatoCaricatoVenduto
                If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                    System.Windows.Forms.Application.DoEvents()

                    objCurrentView.LoadObjectView("DorvoRio.viewReports")
                    ' The fourth option is read straight from the VAT-included checkbox, not from
                    ' a dialog property.
                    CType(objCurrentView.myView, viewReports).avvia("OrdinatoCaricatoVenduto", f.IDNegozio, f.Anno, f.Stagione, Functions.DataToString(f.dtaDaData.Value, False), Functions.DataToString(f.dtaAData.Value, False), f.valorizzaPer & ";" & f.TipoCosto & ";" & f.StampaSoloOrdinato & ";" & f.chkStampaImportoIvaInclusa.Checked, f.chkDettaglio.Checked, f.usaFiltriGenerali, f.DettaglioFinoA, f.StampaStagionale, "", "", 0, f.TipoPercentuale, f.RaggruppaPer, f.OrdinaPer, False, False, False, False)
                End If
                f.Dispose()

            Case "StoricizzazioneDati"
                objCurrentView.LoadObjectView("DorvoRio.viewStoricizzazioneDati")
                ' avvia is called right after the load, so the cast works only if the view just
                ' loaded is viewStoricizzazioneDati.
                CType(objCurrentView.myView, viewStoricizzazioneDati).avvia()

            Case "GruppiTaglie"
                objCurrentView.LoadObjectView("DorvoRio.viewGruppiTaglie")

            Case "rptCaricatoVendutoTaglie"
                Dim f As New frmStampaStatisticaGruppiTaglie
                If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                    System.Windows.Forms.Application.DoEvents()

                    objCurrentView.LoadObjectView("DorvoRio.viewReports")
                    ' The size group data from the dialog fills the option string slot.
                    CType(objCurrentView.myView, viewReports).avvia("StatisticaTaglie", f.IDNegozio, f.Anno, f.Stagione, Functions.DataToString(f.dtaDaData.Value, False), Functions.DataToString(f.dtaAData.Value, False), f.DatiGruppoTaglia, False, f.usaFiltriGenerali, f.DettaglioFinoA, f.StampaStagionale, "", "", 0, True, Nothing, Nothing, False, False, False, False)
                End If
                f.Dispose()

            Case "rptVendutoComparativa"
                Dim f As New frmStampaVendutoComparativa
                If f.ShowDialog = Windows.Forms.DialogResult.OK Then

                    Dim dataDaPeriodo As String
                    ' An unchecked date picker yields Nothing for the start date, while the end
                    ' date is always passed. The same rule applies to the previous period below.
                    If f.dtaDaData.Checked Then
                        dataDaPeriodo = Functions.DataToString(f.dtaDaData.Value, False)
                    Else
                        dataDaPeriodo = Nothing
                    End If

                    Dim dataDaPeriodoPrecedente As String
                    If f.dtaDaDataPrecedente.Checked Then
                        dataDaPeriodoPrecedente = Functions.DataToString(f.dtaDaDataPrecedente.Value, False)
                    Else
                        dataDaPeriodoPrecedente = Nothing
                    End If

                    System.Windows.Forms.Application.DoEvents()

                    objCurrentView.LoadObjectView("DorvoRio.viewReports")
                    ' The previous year, previous season, discount-band flag and continuity value
                    ' are joined with ";". The continuity value is passed through CInt, so it
                    ' travels as a number.
                    CType(objCurrentView.myView, viewReports).avvia("VendutoComparativa", f.IDNegozio, f.Anno, f.Stagione, dataDaPeriodo, Functions.DataToString(f.dtaAData.Value, False), f.AnnoPrecedente & ";" & f.StagionePrecedente & ";" & f.StampaScontiPerFascia & ";" & CInt(f.Continuativi), f.conTagliaColore, f.usaFiltriGenerali, f.DettaglioFinoA, False, dataDaPeriodoPrecedente, Functions.DataToString(f.dtaADataPrecedente.Value, False), 0, True, f.RaggruppaPer, f.OrdinaPer, False, False, False, False)
                End If
                f.Dispose()


            Case "btnAggiornaWeb"
                Dim aggiornaNegoziOnline As New frmAggiornaNegoziWeb
                ' This dialog and the next one are shown without an owner window.
                aggiornaNegoziOnline.ShowDialog()
                aggiornaNegoziOnline.Dispose()

            Case "btnAbilitaSconti"
                Dim abilitaSconti As New frmSbloccoSconti
                abilitaSconti.ShowDialog()
                abilitaSconti.Dispose()

            Case "PromoArticoli"
                System.Windows.Forms.Application.DoEvents()
                ' DoEvents runs before the promotions view loads, even though no dialog was closed
                ' first.
                objCurrentView.LoadObjectView("DorvoRio.viewArticoliPromo")

            Case "rptFiguriniArticoli"
                Dim f As New frmStampaFiguriniArticoli
                If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                    System.Windows.Forms.Application.DoEvents()

                    objCurrentView.LoadObjectView("DorvoRio.viewReports")
                    ' No shop is passed, and the seventh argument carries the "only with
                    ' figurines" choice as text through CStr.
                    CType(objCurrentView.myView, viewReports).avvia("FiguriniArticoli", Nothing, "", "", "", "", CStr(f.SoloConFigurini), False, f.usaFiltriGenerali, "Articolo", False, "", "", 0, True, f.RaggruppaPer, Nothing, False, False, False, False)
                End If
                f.Dispose()

            Case "rptStatisticaArticolo"
                Dim f As New frmStampaStatisticaArticolo
                If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                    System.Windows.Forms.Application.DoEvents()

                    objCurrentView.LoadObjectView("DorvoRio.viewReports")
                    ' Five options are joined: figurines only, ordered, summary type, data
                    ' ordering and descending.
                    CType(objCurrentView.myView, viewReports).avvia("StatisticaArticolo", f.IDNegozio, f.Anno, f.Stagione, Functions.DataToString(f.dtaDaData.Value, False), Functions.DataToString(f.dtaAData.Value, False), f.StampaSoloFigurini & ";" & f.StampaOrdinato & ";" & f.TipoRiepilogo & ";" & f.ordinamentoDati & ";" & f.decrescente.ToString, False, f.usaFiltriGenerali, "Articolo", f.StampaStagionale, "", "", 0, True, f.RaggruppaPer, f.OrdinaPer, False, False, False, False)
                End If
                f.Dispose()

            Case "PreferenzeORD"
                objCurrentView.LoadObjectView("DorvoRio.viewPreferenzeORD")

            Case "PreferenzePL"
                objCurrentView.LoadObjectView("DorvoRio.viewPreferenzePL")

            Case "ModalitaRT"
                Dim f As New dlgDatiCassaRT
                f.ShowDialog()
                f.Dispose()

                ' The RT button is enabled again only while RT mode is off, and this is read after
                ' the dialog closes, so a mode switched on in the dialog disables the button at
                ' once.
                btnAbilitamodalitaRT.Enabled = Not CFGManager.CassaModalitaRT

            Case "InterrogazioniSQL"
                objCurrentView.LoadObjectView("DorvoRio.viewAnalisiGriglia")

            Case "btnScortaMinima"
                objCurrentView.LoadObjectView("DorvoRio.viewScortaMinima")

        End Select

    End Sub



#End Region

End Class
