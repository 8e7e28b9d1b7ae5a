' Builds and displays one of many Crystal Reports documents in CrystalReportViewer1, choosing the
' query, the .rpt layout and the visible report objects from the string held in tipo. Almost every
' branch follows the same path. A Ritorna... builder turns strFiltri and form fields into SQL, and
' the command runs with the configured timeout into a DataSet table named comando. The loaded
' ReportDocument and its first subreport are bound to that DataSet, object suppression and
' parameters are applied, and the document is stored in myRpt and in the viewer before
' settaParametri runs. Fields such as tipo, strDettaglioFinoA, Opzioni and NomeReport are read
' here and some are rewritten, so their values can differ between calls. Cursors and viewer
' visibility are restored in the Finally block on every path, including the early exits taken
' after the shop-count checks.
Imports System.Data.Common
Imports CrystalDecisions.CrystalReports.Engine
Imports DorvoRio.fendalia.common

Partial Public Class viewReports
    Inherits viewBase

#Region " Procedure per il caricamento "

    ''' <summary>
    ''' Loads the report selected by tipo and hands it to CrystalReportViewer1. When precaricamento
    ''' is True, the report is still fully built, bound and assigned as ReportSource, but the viewer
    ''' stays hidden at the end; otherwise it is shown. Branches that stop early through Exit Sub
    ''' assign no new source. An error in any branch falls through to the outer Catch, which logs it
    ''' and shows its message.
    ''' </summary>
    Private Sub caricaReport(ByVal precaricamento As Boolean)

        ' The wait cursor is set on the form, on the viewer and globally through Cursor.Current.
        ' The viewer keeps a cursor of its own, so it needs its own assignment. All three are
        ' reset to Default in the Finally block, and each assignment here needs its matching reset
        ' there.
        Cursor = Cursors.WaitCursor
        CrystalReportViewer1.Cursor = Cursors.WaitCursor
        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' Hiding the viewer before the slow query and load keeps it from showing a half-configured
        ' report. Whether it becomes visible again is decided in the Finally block from
        ' precaricamento.
        CrystalReportViewer1.Visible = False
        ' DoEvents processes pending window messages, so the wait cursor and the hidden viewer
        ' actually appear before the blocking database work starts on the UI thread. The call that
        ' follows receives tipo = "VenditeCard" as a Boolean comparison, which is True only for
        ' the fidelity-card report.
        Windows.Forms.Application.DoEvents()
        '*** Inserimento dei dati nella tabella della copertina ******************
        creazioneDatiComuniCopertina(tipo = "VenditeCard")

        '*** Scelta del report da stampare ***************************************

        Try
            ' tipo picks the branch by exact string match. A value that matches no Case builds
            ' nothing, leaves the viewer's current source untouched, and still runs
            ' cancellaTabelleTmp and the Finally block. Some branches assign new values to tipo or
            ' strDettaglioFinoA, which are fields, so the values left after this call can differ
            ' from the ones it started with.
            Select Case tipo

                ' Order reports share one query builder and two layout files. The suffix after
                ' "Ordini" sets the detail level (order number, article, or size and colour) in
                ' two ways: through the captions suppressed below and through the Dettaglio
                ' parameter derived from that suffix.
                Case "OrdiniNumero", "OrdiniArticolo", "OrdiniTaglia"
                    '*** ORDINI ******************************************************
                    '*** comando sql "personalizzato" ********************************
                    Dim bOriz As Boolean
                    '*** Funzione sql personalizzata per i vari report ***************
                    '*** Se la funzione torna parametri allora deve essere aggiunta **
                    '*** alla form della stampa ed impostata nel report sottostante **
                    cmdRpt = NuovoCommand(RitornaStringaSqlOrdini(strFiltri, bOriz), getDefaultOpenConnection)
                    ' Every branch copies RptTimeoutComandoSql from configuration onto the command
                    ' before the adapter fills it. DbCommand.CommandTimeout is expressed in
                    ' seconds, so the configured value is read as seconds.
                    cmdRpt.CommandTimeout = Manager.CFGManager.RptTimeoutComandoSql
                    NomeReport = "Stampa Ordini"
                    ' The adapter and the DataSet are scoped by Using, so both are disposed when
                    ' the branch ends. All binding, parameter setting and assignment to the viewer
                    ' happen inside these blocks, while the filled DataSet is still in scope.
                    Using da As DbDataAdapter = NuovoDataAdapter(cmdRpt)
                        Using ds As New DataSet
                            ' Fill loads the query result into a table named comando. The report
                            ' and its first subreport are bound to the whole DataSet, so the .rpt
                            ' files work against that table name.
                            da.Fill(ds, "comando")
                            Dim cr As New CrystalDecisions.CrystalReports.Engine.ReportDocument
                            ' bOriz is only ever assigned by being passed to
                            ' RitornaStringaSqlOrdini. A VB Boolean local starts as False, so
                            ' unless that call sets it, the portrait file rptOrdini.rpt is loaded.
                            ' The same flag is passed negated to settaParametri at the end of the
                            ' branch.
                            If bOriz Then
                                cr.Load(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\rptOrdiniOriz.rpt"))
                            Else
                                cr.Load(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\rptOrdini.rpt"))
                            End If
                            Select Case tipo
                                Case "OrdiniNumero"
                                    If Not Opzioni = "" Then Opzioni = vbCrLf
                                    Opzioni = "Stampa per numero ordine"
                                    ' ReportObjects.Item looks objects up by the names they have
                                    ' in the .rpt design, and EnableSuppress = True hides them. At
                                    ' order-number detail the size, colour, price and cost
                                    ' captions are hidden. A name the loaded file does not contain
                                    ' causes an error that ends in the outer Catch, so object
                                    ' names must stay in step with the designer.
                                    cr.ReportDefinition.ReportObjects.Item("txtTG").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtCL").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtPrezzo").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtCosto").ObjectFormat.EnableSuppress = True
                                Case "OrdiniArticolo"
                                    If Not Opzioni = "" Then Opzioni = vbCrLf
                                    Opzioni = "Stampa per ordine e articolo"
                                    cr.ReportDefinition.ReportObjects.Item("txtTG").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtCL").ObjectFormat.EnableSuppress = True
                                Case "OrdiniTaglia"
                                    If Not Opzioni = "" Then Opzioni = vbCrLf
                                    Opzioni = "Stampa per ordine, articolo, taglia e colore "
                            End Select
                            ' PrintOptions.PrinterName directs printing from this document to
                            ' mstrStampanteDefault instead of the printer stored in the .rpt file.
                            ' Every branch repeats this assignment.
                            cr.PrintOptions.PrinterName = mstrStampanteDefault
                            ' SetDataSource on the main report does not reach its subreports, so
                            ' Subreports(0) is bound separately to the same DataSet. Each .rpt
                            ' loaded this way needs at least one subreport, or indexing element 0
                            ' fails.
                            cr.SetDataSource(ds)
                            cr.Subreports(0).SetDataSource(ds)
                            'carica definition subreport
                            Try
                                ' VerifyDatabase checks the bound data against the fields the
                                ' report design expects. A mismatch only shows a message box with
                                ' the exception text; execution then continues to the parameters
                                ' and the display.
                                cr.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                            End Try
                            ' Dettaglio is the part of tipo after the six characters of "Ordini",
                            ' lower-cased. "OrdiniArticolo" gives "articolo" and "OrdiniTaglia"
                            ' gives "taglia". A renamed Case string has to keep that prefix
                            ' length, or the offset cuts the wrong characters.
                            cr.SetParameterValue("Dettaglio", LCase(tipo.Substring(6)))
                            ' mostraUscita is the negation of the DisabilitaUscitaOrdine setting:
                            ' with that setting True, the report receives False.
                            cr.SetParameterValue("mostraUscita", Not Manager.CFGManager.DisabilitaUscitaOrdine)
                            cr.SetParameterValue("TipoPercentuale", blnTipoPercentuale)
                            cr.SetParameterValue("DivisoPerFornitore", blnDivisoPerFornitore)
                            ' Text7 is the caption of the percentage column. Its text follows
                            ' blnTipoPercentuale, the same flag just passed as TipoPercentuale:
                            ' "%Ric. att." when True and "%Mar. att." when False.
                            If blnTipoPercentuale = True Then
                                DirectCast(cr.ReportDefinition.ReportObjects("Text7"), TextObject).Text = "%Ric. att."
                            Else
                                DirectCast(cr.ReportDefinition.ReportObjects("Text7"), TextObject).Text = "%Mar. att."
                            End If

                            ' myRpt holds the same document the viewer shows, and its SummaryInfo
                            ' title takes NomeReport. Every branch makes this pair of assignments.
                            myRpt = cr
                            myRpt.SummaryInfo.ReportTitle = NomeReport
                            CrystalReportViewer1.ReportSource = cr

                            ' settaParametri receives Not bOriz, so True for the portrait file and
                            ' False for the horizontal one. It runs after all other setup on the
                            ' document.
                            settaParametri(cr, Not bOriz)
                        End Using
                    End Using

                ' Packing-list reports share rptPackingList.rpt. The suffix after "PackingList"
                ' picks the grouping level (viaggio, articolo or taglia) and which captions are
                ' suppressed.
                Case "PackingListViaggio", "PackingListArticolo", "PackingListTaglia"
                    '*** PACKING LIST ************************************************
                    '*** comando sql "personalizzato" ********************************
                    Dim bMostraFornitori As Boolean = False
                    '*** Funzione sql personalizzata per i vari report ***************
                    '*** Se la funzione torna parametri allora deve essere aggiunta **
                    '*** alla form della stampa ed impostata nel report sottostante **
                    cmdRpt = NuovoCommand(RitornaStringaSqlPL(strFiltri, bMostraFornitori), getDefaultOpenConnection)
                    cmdRpt.CommandTimeout = Manager.CFGManager.RptTimeoutComandoSql
                    NomeReport = "Stampa Packing List"
                    Using da As DbDataAdapter = NuovoDataAdapter(cmdRpt)
                        Using ds As New DataSet
                            da.Fill(ds, "comando")
                            Dim cr As New CrystalDecisions.CrystalReports.Engine.ReportDocument
                            cr.Load(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\rptPackingList.rpt"))
                            Select Case tipo
                                Case "PackingListViaggio"
                                    If Not Opzioni = "" Then Opzioni = vbCrLf
                                    Opzioni = "Stampa raggruppata per Bolla "
                                    ' The Viaggio level hides price, cost, size, colour and
                                    ' article captions, leaving only the grouping by document. The
                                    ' Articolo level hides only size and colour, and the Taglia
                                    ' level hides nothing.
                                    cr.ReportDefinition.ReportObjects.Item("txtPrezzo").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtCosto").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtTG").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtCL").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtArticolo").ObjectFormat.EnableSuppress = True
                                Case "PackingListArticolo"
                                    If Not Opzioni = "" Then Opzioni = vbCrLf
                                    Opzioni = "Stampa raggruppata per Bolla e Articolo "
                                    cr.ReportDefinition.ReportObjects.Item("txtTG").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtCL").ObjectFormat.EnableSuppress = True
                                Case "PackingListTaglia"
                                    If Not Opzioni = "" Then Opzioni = vbCrLf
                                    Opzioni = "Stampa per Bolla, Articolo, Taglia e Colore "
                            End Select
                            cr.PrintOptions.PrinterName = mstrStampanteDefault
                            cr.SetDataSource(ds)
                            cr.Subreports(0).SetDataSource(ds)
                            'carica definition subreport
                            Try
                                cr.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                            End Try
                            ' "PackingList" has eleven characters, so Substring(11) of
                            ' "PackingListViaggio" yields "Viaggio", which LCase turns into
                            ' "viaggio".
                            cr.SetParameterValue("Dettaglio", LCase(tipo.Substring(11)))
                            ' mostraViaggio is the negation of DisabilitaNrViaggioPL.
                            ' mostraFornitori passes whatever bMostraFornitori holds after the SQL
                            ' builder call, which is False unless that call assigns it.
                            cr.SetParameterValue("mostraViaggio", Not Manager.CFGManager.DisabilitaNrViaggioPL)
                            cr.SetParameterValue("mostraFornitori", bMostraFornitori)
                            myRpt = cr
                            myRpt.SummaryInfo.ReportTitle = NomeReport
                            CrystalReportViewer1.ReportSource = cr
                            settaParametri(cr, True)
                        End Using
                    End Using

                ' Same structure as the plain packing list, but this branch loads
                ' rptPackingListFornitore.rpt and sets no mostraFornitori parameter. The builder
                ' call and the suppressed captions per level are the same as in the plain version.
                Case "PackingListViaggio_PerFornitore", "PackingListArticolo_PerFornitore", "PackingListTaglia_PerFornitore"
                    '*** PACKING LIST PER FORNITORE **********************************
                    '*** comando sql "personalizzato" ********************************
                    Dim bMostraFornitori As Boolean = False
                    '*** Funzione sql personalizzata per i vari report ***************
                    '*** Se la funzione torna parametri allora deve essere aggiunta **
                    '*** alla form della stampa ed impostata nel report sottostante **
                    cmdRpt = NuovoCommand(RitornaStringaSqlPL(strFiltri, bMostraFornitori), getDefaultOpenConnection)
                    cmdRpt.CommandTimeout = Manager.CFGManager.RptTimeoutComandoSql
                    NomeReport = "Stampa Packing List per Fornitore"
                    Using da As DbDataAdapter = NuovoDataAdapter(cmdRpt)
                        Using ds As New DataSet
                            da.Fill(ds, "comando")
                            Dim cr As New CrystalDecisions.CrystalReports.Engine.ReportDocument
                            cr.Load(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\rptPackingListFornitore.rpt"))
                            Select Case tipo
                                Case "PackingListViaggio_PerFornitore"
                                    If Not Opzioni = "" Then Opzioni = vbCrLf
                                    Opzioni = "Stampa raggruppata per Bolla "
                                    cr.ReportDefinition.ReportObjects.Item("txtPrezzo").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtCosto").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtTG").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtCL").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtArticolo").ObjectFormat.EnableSuppress = True
                                Case "PackingListArticolo_PerFornitore"
                                    If Not Opzioni = "" Then Opzioni = vbCrLf
                                    Opzioni = "Stampa raggruppata per Bolla e Articolo "
                                    cr.ReportDefinition.ReportObjects.Item("txtTG").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtCL").ObjectFormat.EnableSuppress = True
                                Case "PackingListTaglia_PerFornitore"
                                    If Not Opzioni = "" Then Opzioni = vbCrLf
                                    Opzioni = "Stampa per Bolla, Articolo, Taglia e Colore "
                            End Select
                            cr.PrintOptions.PrinterName = mstrStampanteDefault
                            cr.SetDataSource(ds)
                            cr.Subreports(0).SetDataSource(ds)
                            'carica definition subreport
                            Try
                                cr.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                            End Try
                            ' Removing "_PerFornitore" first lets the same eleven-character offset
                            ' work. "PackingListArticolo_PerFornitore" becomes
                            ' "PackingListArticolo", then "Articolo", then "articolo".
                            cr.SetParameterValue("Dettaglio", LCase(tipo.Replace("_PerFornitore", "").Substring(11)))
                            cr.SetParameterValue("mostraViaggio", Not Manager.CFGManager.DisabilitaNrViaggioPL)
                            myRpt = cr
                            myRpt.SummaryInfo.ReportTitle = NomeReport
                            CrystalReportViewer1.ReportSource = cr
                            settaParametri(cr, True)
                        End Using
                    End Using

                ' Receipt reports: the suffix chooses grouping by date, receipt, receipt line or
                ' operator. The branch also reads a flag embedded in strFiltri and two values that
                ' the SQL builder call can set through strCassa and bAtScontoPercentuale.
                Case "ScontriniData", "ScontriniID", "ScontriniRiga", "ScontriniUtente"
                    '*** SCONTRINI ***************************************************
                    '*** comando sql "personalizzato" ********************************
                    NomeReport = "Stampa Scontrini"
                    ' strCassa starts empty and is passed to RitornaStringaSqlScontrini. After
                    ' that call, an empty string or "-1" means no single register is shown. Any
                    ' other value unsuppresses txtCassa2 and is sent as the Cassa parameter.
                    Dim strCassa As String = ""
                    'Inserimento dei filtri che riguardano gli operatori aggiunti come ultimo campo in Filtri
                    'e ricontrollati più giù per verificare che siano tutti i movimenti non solo lo scontrino
                    Dim bAtOperatori As Boolean = False
                    ' bAtScontoPercentuale stays False unless the SQL builder sets it. It decides
                    ' whether the percent-discount label and fields are visible.
                    Dim bAtScontoPercentuale As Boolean = False
                    Try
                        ' strFiltri is a semicolon-separated list, and element 6, the seventh
                        ' field, holds the multi-operator flag as text. For "a;b;c;d;e;f;True" the
                        ' flag becomes True. With fewer than seven fields GetValue throws and the
                        ' empty Catch leaves the flag False; text that TryParse cannot read also
                        ' yields False.
                        Dim arr As String() = strFiltri.Split(Char.Parse(";"))
                        Boolean.TryParse(arr.GetValue(6).ToString(), bAtOperatori)
                    Catch ex As Exception
                    End Try
                    '*** Funzione sql personalizzata per i vari report ***************
                    '*** Se la funzione torna parametri allora deve essere aggiunta **
                    '*** alla form della stampa ed impostata nel report sottostante **
                    cmdRpt = NuovoCommand(RitornaStringaSqlScontrini(strFiltri, strCassa, bAtScontoPercentuale), getDefaultOpenConnection)
                    'in  strCassa c'è il valore della cassa trovata
                    'in bAtOperatori c'è il valore se c'è la vendita con più operatori

                    cmdRpt.CommandTimeout = Manager.CFGManager.RptTimeoutComandoSql
                    Using da As DbDataAdapter = NuovoDataAdapter(cmdRpt)
                        Using ds As New DataSet
                            da.Fill(ds, "comando")
                            Dim cr As New CrystalDecisions.CrystalReports.Engine.ReportDocument
                            ' All four receipt variants load rptScontrini.rpt. Their differences
                            ' come from the Case below, the register value and the configuration
                            ' flags that follow.
                            cr.Load(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\rptScontrini.rpt"))
                            Select Case tipo
                                Case "ScontriniUtente"
                                    If Not Opzioni = "" Then Opzioni = vbCrLf
                                    Opzioni = "Stampa per operatore"
                                Case "ScontriniData"
                                    If Not Opzioni = "" Then Opzioni = vbCrLf
                                    Opzioni = "Stampa per data"
                                    ' For date detail, the register header box is filled white and
                                    ' its caption set to regular Courier New 8.25, so this header
                                    ' looks different from the template design.
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxCassa"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtCassa"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                    'se ho una sola cassa la visualizzo
                                    If strCassa <> "" Then
                                        ' When a single register is known, the date header and
                                        ' txtCassa2 get the same white fill and regular-font
                                        ' treatment as the register header.
                                        DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxData"), BoxObject).FillColor = Color.White
                                        DirectCast(cr.ReportDefinition.ReportObjects.Item("txtData"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                        DirectCast(cr.ReportDefinition.ReportObjects.Item("txtCassa2"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                    Else
                                        ' With no register value, the branch rewrites tipo to
                                        ' "ScontriniCassa", so the Dettaglio parameter computed
                                        ' later becomes "cassa" instead of "data". tipo is a
                                        ' field, so the new value remains after this call returns.
                                        tipo = "ScontriniCassa"
                                    End If

                                Case "ScontriniID"
                                    If Not Opzioni = "" Then Opzioni = vbCrLf
                                    Opzioni = "Stampa per data e scontrino"
                                Case "ScontriniRiga"
                                    If Not Opzioni = "" Then Opzioni = vbCrLf
                                    Opzioni = "Stampa per data, scontrino e riga"
                            End Select
                            ' An empty value and "-1" both leave txtCassa2 as the design has it.
                            ' Only a real register value unsuppresses it.
                            If strCassa = "" Or strCassa = "-1" Then
                                'nascondo il nome della cassa combinata tra i nomi del report ed il parametro
                            Else
                                'se ho una sola cassa la visualizzo
                                cr.ReportDefinition.ReportObjects.Item("txtCassa2").ObjectFormat.EnableSuppress = False
                            End If
                            ' Size and colour captions and four separator lines are hidden when
                            ' DisabilitaTagliaColore is True. The same setting, negated, later
                            ' becomes the mostraTgCl parameter.
                            cr.ReportDefinition.ReportObjects.Item("txtCL").ObjectFormat.EnableSuppress = Manager.CFGManager.DisabilitaTagliaColore()
                            cr.ReportDefinition.ReportObjects.Item("txtTG").ObjectFormat.EnableSuppress = Manager.CFGManager.DisabilitaTagliaColore()
                            cr.ReportDefinition.ReportObjects.Item("Line8").ObjectFormat.EnableSuppress = Manager.CFGManager.DisabilitaTagliaColore()
                            cr.ReportDefinition.ReportObjects.Item("Line10").ObjectFormat.EnableSuppress = Manager.CFGManager.DisabilitaTagliaColore()
                            cr.ReportDefinition.ReportObjects.Item("Line14").ObjectFormat.EnableSuppress = Manager.CFGManager.DisabilitaTagliaColore()
                            cr.ReportDefinition.ReportObjects.Item("Line15").ObjectFormat.EnableSuppress = Manager.CFGManager.DisabilitaTagliaColore()

                            ' Every percent-discount object is suppressed when
                            ' bAtScontoPercentuale is False. This covers the header label and the
                            ' percentage fields at article, receipt, register, date, operator and
                            ' shop level.
                            cr.ReportDefinition.ReportObjects.Item("lblPercSconto").ObjectFormat.EnableSuppress = Not bAtScontoPercentuale
                            cr.ReportDefinition.ReportObjects.Item("PercArtTgCol1").ObjectFormat.EnableSuppress = Not bAtScontoPercentuale
                            cr.ReportDefinition.ReportObjects.Item("PercArt1").ObjectFormat.EnableSuppress = Not bAtScontoPercentuale
                            cr.ReportDefinition.ReportObjects.Item("PercScontrino1").ObjectFormat.EnableSuppress = Not bAtScontoPercentuale
                            cr.ReportDefinition.ReportObjects.Item("PercCassa1").ObjectFormat.EnableSuppress = Not bAtScontoPercentuale
                            cr.ReportDefinition.ReportObjects.Item("PercData1").ObjectFormat.EnableSuppress = Not bAtScontoPercentuale
                            cr.ReportDefinition.ReportObjects.Item("PercOperatore1").ObjectFormat.EnableSuppress = Not bAtScontoPercentuale
                            cr.ReportDefinition.ReportObjects.Item("PercNegozio1").ObjectFormat.EnableSuppress = Not bAtScontoPercentuale
                            cr.ReportDefinition.ReportObjects.Item("PercNegozioNoOp1").ObjectFormat.EnableSuppress = Not bAtScontoPercentuale
                            cr.ReportDefinition.ReportObjects.Item("PercNegozioOp1").ObjectFormat.EnableSuppress = Not bAtScontoPercentuale
                            ' When the multi-operator flag read from strFiltri is True, Opzioni is
                            ' replaced by a line saying the report is split by operator.
                            If bAtOperatori Then
                                Opzioni = " " & vbCrLf & "Stampa divisa per Operatore"
                            End If

                            cr.PrintOptions.PrinterName = mstrStampanteDefault
                            cr.SetDataSource(ds)
                            cr.Subreports(0).SetDataSource(ds)

                            'carica definition subreport

                            Try
                                cr.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                            End Try
                            CrystalReportViewer1.ReportSource = cr
                            ' "Scontrini" has nine characters. "ScontriniRiga" gives "riga",
                            ' "ScontriniUtente" gives "utente", and the rewritten "ScontriniCassa"
                            ' gives "cassa".
                            cr.SetParameterValue("Dettaglio", LCase(tipo.Substring(9)))
                            cr.SetParameterValue("Cassa", strCassa)
                            cr.SetParameterValue("mostraTgCl", Not Manager.CFGManager.DisabilitaTagliaColore())
                            cr.SetParameterValue("mostraOperatori", bAtOperatori)

                            myRpt = cr
                            myRpt.SummaryInfo.ReportTitle = NomeReport
                            settaParametri(cr, True)
                        End Using
                    End Using

                ' Sold-article reports use one layout, rptArticoliScontrini.rpt. The suffix
                ' chooses grouping by brand, or by brand plus department, band, or both. Cost
                ' columns appear only when RptCostoVenduto is enabled.
                Case "ArticoliVendutoReparto", "ArticoliVendutoFascia", "ArticoliVendutoFasciaReparto", "ArticoliVendutoArticolo"
                    '*** ARTICOLI SCONTRINATI ****************************************
                    '*** comando sql da "funzione" ***********************************
                    NomeReport = "Stampa Articoli Venduti"
                    ' bScorta_minima is an Integer that starts at 0. It is passed to the SQL
                    ' builder and then forwarded as the scorta_minima parameter.
                    Dim bScorta_minima As Integer = 0
                    cmdRpt = NuovoCommand(RitornaStringaSqlArticoliVenduti(strFiltri, bScorta_minima), getDefaultOpenConnection)

                    cmdRpt.CommandTimeout = Manager.CFGManager.RptTimeoutComandoSql
                    Using da As DbDataAdapter = NuovoDataAdapter(cmdRpt)
                        Using ds As New DataSet
                            da.Fill(ds, "comando")
                            Dim cr As New CrystalDecisions.CrystalReports.Engine.ReportDocument
                            cr.Load(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\rptArticoliScontrini.rpt"))
                            ' The cost caption and five separator lines are hidden together when
                            ' RptCostoVenduto is False, and shown together when it is True.
                            cr.ReportDefinition.ReportObjects.Item("txtCosto").ObjectFormat.EnableSuppress = Not Manager.CFGManager.RptCostoVenduto
                            cr.ReportDefinition.ReportObjects.Item("Line4").ObjectFormat.EnableSuppress = Not Manager.CFGManager.RptCostoVenduto
                            cr.ReportDefinition.ReportObjects.Item("Line1").ObjectFormat.EnableSuppress = Not Manager.CFGManager.RptCostoVenduto
                            cr.ReportDefinition.ReportObjects.Item("Line5").ObjectFormat.EnableSuppress = Not Manager.CFGManager.RptCostoVenduto
                            cr.ReportDefinition.ReportObjects.Item("Line8").ObjectFormat.EnableSuppress = Not Manager.CFGManager.RptCostoVenduto
                            cr.ReportDefinition.ReportObjects.Item("Line9").ObjectFormat.EnableSuppress = Not Manager.CFGManager.RptCostoVenduto
                            ' Size and colour captions, fields and lines follow
                            ' DisabilitaTagliaColore directly, so True hides all six objects.
                            cr.ReportDefinition.ReportObjects.Item("txtCL").ObjectFormat.EnableSuppress = Manager.CFGManager.DisabilitaTagliaColore
                            cr.ReportDefinition.ReportObjects.Item("txtTG").ObjectFormat.EnableSuppress = Manager.CFGManager.DisabilitaTagliaColore
                            cr.ReportDefinition.ReportObjects.Item("Colore1").ObjectFormat.EnableSuppress = Manager.CFGManager.DisabilitaTagliaColore
                            cr.ReportDefinition.ReportObjects.Item("Taglia1").ObjectFormat.EnableSuppress = Manager.CFGManager.DisabilitaTagliaColore
                            cr.ReportDefinition.ReportObjects.Item("LineaCL").ObjectFormat.EnableSuppress = Manager.CFGManager.DisabilitaTagliaColore
                            cr.ReportDefinition.ReportObjects.Item("LineaTG").ObjectFormat.EnableSuppress = Manager.CFGManager.DisabilitaTagliaColore
                            Select Case tipo
                                Case "ArticoliVendutoArticolo"
                                    If Not Opzioni = "" Then Opzioni = vbCrLf
                                    Opzioni = "Stampa raggruppata per marchio"
                                Case "ArticoliVendutoReparto"
                                    If Not Opzioni = "" Then Opzioni = vbCrLf
                                    Opzioni = "Stampa raggruppata per marchio e reparto "
                                Case "ArticoliVendutoFascia"
                                    If Not Opzioni = "" Then Opzioni = vbCrLf
                                    Opzioni = "Stampa raggruppata per marchio e fascia "
                                Case "ArticoliVendutoFasciaReparto"
                                    If Not Opzioni = "" Then Opzioni = vbCrLf
                                    Opzioni = "Stampa raggruppata per marchio, fascia e reparto "
                            End Select
                            cr.PrintOptions.PrinterName = mstrStampanteDefault
                            cr.SetDataSource(ds)
                            cr.Subreports(0).SetDataSource(ds)
                            'carica definition subreport
                            Try
                                cr.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                            End Try
                            CrystalReportViewer1.ReportSource = cr
                            ' Intervallo describes the date range. Each bound goes through
                            ' StringToData and is formatted as dd/MM/yyyy HH.mm.ss. An empty DTda
                            ' or DTa is replaced by "primo movimento" or " ultimo movimento.". IIf
                            ' is a function, so both value arguments, including the StringToData
                            ' call, are evaluated before the choice is made.
                            cr.SetParameterValue("Intervallo", "Intervallo dal " & IIf(DTda <> "", Format(StringToData(DTda, True), "dd/MM/yyyy HH.mm.ss"), "primo movimento") & " a " & IIf(DTa <> "", Format(StringToData(DTa, True), "dd/MM/yyyy HH.mm.ss"), " ultimo movimento."))
                            ' "ArticoliVenduto" has fifteen characters, so
                            ' "ArticoliVendutoFasciaReparto" gives "fasciareparto" after LCase.
                            cr.SetParameterValue("Dettaglio", LCase(tipo.Substring(15)))
                            cr.SetParameterValue("scorta_minima", bScorta_minima)
                            myRpt = cr
                            myRpt.SummaryInfo.ReportTitle = NomeReport
                            settaParametri(cr, True)
                        End Using
                    End Using

                ' Transport document for the single document id held in strIDDocumentoDiTrasporto.
                ' The query is built from that id, the grouping suffix, strOrdinamentoDDT and
                ' bStampaImportoDDT.
                Case "BollaArticolo", "BollaTaglia"
                    '*** BOLLE *******************************************************
                    '*** comando sql da "funzione" ***********************************
                    NomeReport = "Stampa Documento di trasporto"
                    ' tipo.Replace("Bolla", "") turns "BollaArticolo" into "Articolo" and
                    ' "BollaTaglia" into "Taglia"; that text is the second argument to the
                    ' builder.
                    cmdRpt = NuovoCommand(RitornaStringaSqlBolla(strIDDocumentoDiTrasporto, tipo.Replace("Bolla", ""), strOrdinamentoDDT, bStampaImportoDDT), getDefaultOpenConnection)

                    cmdRpt.CommandTimeout = Manager.CFGManager.RptTimeoutComandoSql
                    Using da As DbDataAdapter = NuovoDataAdapter(cmdRpt)
                        Using ds As New DataSet
                            da.Fill(ds, "comando")
                            Dim cr As New CrystalDecisions.CrystalReports.Engine.ReportDocument
                            cr.Load(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\rptBolla.rpt"))
                            cr.PrintOptions.PrinterName = mstrStampanteDefault
                            cr.SetDataSource(ds)
                            'carica definition subreport
                            Try
                                cr.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                            End Try
                            cr.SetParameterValue("Privacy", Manager.CFGManager.DicituraPrivacy)
                            ' FormattaIntestazioneBolla receives the document after Privacy is
                            ' set. This branch binds only the main report and does not call
                            ' settaParametri, unlike every other branch here.
                            FormattaIntestazioneBolla(cr)
                            myRpt = cr
                            myRpt.SummaryInfo.ReportTitle = NomeReport
                            CrystalReportViewer1.ReportSource = cr
                        End Using
                    End Using

                ' Shop delivery notes: strRaggruppaPer starts as "bolla" and is passed to the SQL
                ' builder. Its value after that call is forwarded as RaggruppaPer and decides
                ' whether an extra Opzioni line is written.
                Case "BolleNegozioViaggio", "BolleNegozioArticolo", "BolleNegozioTaglia"
                    '*** BOLLE DEL NEGOZIO**************************************************
                    '*** comando sql da "funzioni" ***********************************
                    Dim strRaggruppaPer As String = "bolla"
                    cmdRpt = NuovoCommand(RitornaStringaSqlBolleNegozio(strFiltri, strRaggruppaPer), getDefaultOpenConnection)
                    cmdRpt.CommandTimeout = Manager.CFGManager.RptTimeoutComandoSql
                    NomeReport = "Stampa Bolle Negozio"
                    Using da As DbDataAdapter = NuovoDataAdapter(cmdRpt)
                        Using ds As New DataSet
                            da.Fill(ds, "comando")
                            Dim cr As New CrystalDecisions.CrystalReports.Engine.ReportDocument
                            cr.Load(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\rptBolleNegozio.rpt"))
                            Select Case tipo
                                Case "BolleNegozioViaggio"
                                    If Not Opzioni = "" Then Opzioni = vbCrLf
                                    Opzioni = "Stampa per Bolla "
                                    ' The Viaggio and Articolo levels hide the size, colour and
                                    ' season captions; only the Taglia level keeps them.
                                    cr.ReportDefinition.ReportObjects.Item("txtCL").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtTG").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtST").ObjectFormat.EnableSuppress = True
                                Case "BolleNegozioArticolo"
                                    If Not Opzioni = "" Then Opzioni = vbCrLf
                                    Opzioni = "Stampa per Bolla e Articolo "
                                    cr.ReportDefinition.ReportObjects.Item("txtCL").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtTG").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtST").ObjectFormat.EnableSuppress = True
                                Case "BolleNegozioTaglia"
                                    If Not Opzioni = "" Then Opzioni = vbCrLf
                                    Opzioni = "Stampa per Bolla, Articolo, Taglia e Colore "

                            End Select
                            cr.PrintOptions.PrinterName = mstrStampanteDefault
                            cr.SetDataSource(ds)

                            cr.Subreports(0).SetDataSource(ds)
                            'carica definition subreport
                            Try
                                cr.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                            End Try
                            cr.SetParameterValue("RaggruppaPer", strRaggruppaPer)
                            ' "BolleNegozio" has twelve characters, so this sends "Viaggio",
                            ' "Articolo" or "Taglia". Here the value keeps its capital letter,
                            ' because no LCase is applied.
                            cr.SetParameterValue("Dettaglio", tipo.Substring(12))


                            ' "bolla" adds nothing. "destinazione" and "destinatario" set Opzioni
                            ' to describe grouping by destination shop or by customer. Any other
                            ' value leaves Opzioni as it was set above.
                            Select Case strRaggruppaPer
                                Case "bolla"
                                Case "destinazione"
                                    If Not Opzioni = "" Then Opzioni = vbCrLf
                                    Opzioni = "Stampa raggruppata per Negozio Destinatario"
                                Case "destinatario"
                                    If Not Opzioni = "" Then Opzioni = vbCrLf
                                    Opzioni = "Stampa raggruppata per Cliente Destinatario"
                            End Select

                            myRpt = cr
                            myRpt.SummaryInfo.ReportTitle = NomeReport
                            CrystalReportViewer1.ReportSource = cr

                            settaParametri(cr, True)
                        End Using
                    End Using

                ' Client stock situation: one layout in which the ordered-quantity, size/colour
                ' and season columns are switched on or off by configuration and by bTgColore.
                Case "GiacenzaClientFascia", "GiacenzaClientArticolo", "GiacenzaClientReparto"
                    Dim bScorta_minima As Integer = 0
                    cmdRpt = NuovoCommand(RitornaStringaSqlGiacenzaClient(strFiltri, bScorta_minima), getDefaultOpenConnection)
                    cmdRpt.CommandTimeout = Manager.CFGManager.RptTimeoutComandoSql
                    NomeReport = "Stampa Situazione magazzino"
                    Using da As DbDataAdapter = NuovoDataAdapter(cmdRpt)
                        Using ds As New DataSet
                            da.Fill(ds, "comando")
                            Dim cr As New CrystalDecisions.CrystalReports.Engine.ReportDocument
                            cr.Load(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\rptGiacenzaClient.rpt"))

                            ' The ordered-quantity caption and its eight separator lines are
                            ' hidden together unless RptOrdinatoGiacenzaClient is enabled.
                            cr.ReportDefinition.ReportObjects.Item("txtOrdinato").ObjectFormat.EnableSuppress = Not Manager.CFGManager.RptOrdinatoGiacenzaClient
                            cr.ReportDefinition.ReportObjects.Item("LineaOrd1").ObjectFormat.EnableSuppress = Not Manager.CFGManager.RptOrdinatoGiacenzaClient
                            cr.ReportDefinition.ReportObjects.Item("LineaOrd2").ObjectFormat.EnableSuppress = Not Manager.CFGManager.RptOrdinatoGiacenzaClient
                            cr.ReportDefinition.ReportObjects.Item("LineaOrd3").ObjectFormat.EnableSuppress = Not Manager.CFGManager.RptOrdinatoGiacenzaClient
                            cr.ReportDefinition.ReportObjects.Item("LineaOrd4").ObjectFormat.EnableSuppress = Not Manager.CFGManager.RptOrdinatoGiacenzaClient
                            cr.ReportDefinition.ReportObjects.Item("LineaOrd5").ObjectFormat.EnableSuppress = Not Manager.CFGManager.RptOrdinatoGiacenzaClient
                            cr.ReportDefinition.ReportObjects.Item("LineaOrd6").ObjectFormat.EnableSuppress = Not Manager.CFGManager.RptOrdinatoGiacenzaClient
                            cr.ReportDefinition.ReportObjects.Item("LineaOrd7").ObjectFormat.EnableSuppress = Not Manager.CFGManager.RptOrdinatoGiacenzaClient
                            cr.ReportDefinition.ReportObjects.Item("LineaOrd").ObjectFormat.EnableSuppress = Not Manager.CFGManager.RptOrdinatoGiacenzaClient
                            ' bTgColore controls the size and colour captions, while the season
                            ' caption, fields and line follow DisabilitaStagione independently.
                            cr.ReportDefinition.ReportObjects.Item("txtTG").ObjectFormat.EnableSuppress = Not bTgColore
                            cr.ReportDefinition.ReportObjects.Item("txtCL").ObjectFormat.EnableSuppress = Not bTgColore
                            cr.ReportDefinition.ReportObjects.Item("txtST").ObjectFormat.EnableSuppress = Manager.CFGManager.DisabilitaStagione
                            cr.ReportDefinition.ReportObjects.Item("Stagione1").ObjectFormat.EnableSuppress = Manager.CFGManager.DisabilitaStagione
                            cr.ReportDefinition.ReportObjects.Item("StagioneArticolo").ObjectFormat.EnableSuppress = Manager.CFGManager.DisabilitaStagione
                            cr.ReportDefinition.ReportObjects.Item("Line50").ObjectFormat.EnableSuppress = Manager.CFGManager.DisabilitaStagione

                            ' Without size/colour detail, Articolo2 gets a fixed width: 5115 + 375
                            ' = 5490 when seasons are disabled, and 5115 otherwise. With bTgColore
                            ' True, the width stays as designed.
                            If bTgColore = False Then
                                If (Manager.CFGManager.DisabilitaStagione) Then
                                    cr.ReportDefinition.ReportObjects.Item("Articolo2").Width = 5115 + 375
                                Else
                                    cr.ReportDefinition.ReportObjects.Item("Articolo2").Width = 5115
                                End If
                            End If

                            Select Case tipo
                                Case "GiacenzaClientFascia"
                                    If Not Opzioni = "" Then Opzioni = vbCrLf
                                    Opzioni = "Stampa raggruppata per marchio e fascia "
                                Case "GiacenzaClientReparto"
                                    If Not Opzioni = "" Then Opzioni = vbCrLf
                                    Opzioni = "Stampa raggruppata per marchio e reparto"
                                Case "GiacenzaClientArticolo"
                                    If Not Opzioni = "" Then Opzioni = vbCrLf
                                    Opzioni = "Stampa raggruppata per marchio"
                            End Select
                            cr.PrintOptions.PrinterName = mstrStampanteDefault
                            cr.SetDataSource(ds)
                            cr.Subreports(0).SetDataSource(ds)
                            'carica definition subreport
                            Try
                                cr.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                            End Try
                            myRpt = cr
                            myRpt.SummaryInfo.ReportTitle = NomeReport
                            CrystalReportViewer1.ReportSource = cr

                            ' DettaglioArticolo is "taglia" when bTgColore is set and "articolo"
                            ' otherwise. Dettaglio uses the fourteen-character prefix
                            ' "GiacenzaClient", so "GiacenzaClientReparto" gives "reparto".
                            cr.SetParameterValue("DettaglioArticolo", IIf(bTgColore, "taglia", "articolo"))
                            cr.SetParameterValue("Dettaglio", LCase(tipo.Substring(14)))
                            cr.SetParameterValue("scorta_minima", bScorta_minima)
                            myRpt = cr
                            myRpt.SummaryInfo.ReportTitle = NomeReport
                            settaParametri(cr, True)
                        End Using
                    End Using

                ' Inventory reports: the SQL builder receives twelve arguments, nine of them
                ' locals declared below with defaults. After the call, the branch reads all nine
                ' to choose the file, the orientation, the title and the visible columns.
                Case "InventarioArticolo", "InventarioFascia", "InventarioTaglia"

                    '*** Funzione sql personalizzata per i vari report ***************
                    '*** Se la funzione torna parametri allora deve essere aggiunta **
                    '*** alla form della stampa ed impostata nel report sottostante **
                    Dim bNascondiValori As Boolean = False
                    Dim bStampaSoloVenduto As Boolean = False
                    Dim bMostraPrezzo As Boolean = False
                    Dim bMostraCosto As Boolean = False
                    Dim bMostraST As Boolean = False
                    Dim strStampaSocieta As String = "Nessuno"
                    Dim strTipoCosto As String = "CMP"
                    Dim bScorta_minima As Integer = 0
                    Dim bStampaOrizzontale As Boolean = False

                    ' Argument order matters: the literal False sits in fourth position, between
                    ' bNascondiValori and bMostraPrezzo. Any change to the parameter order of
                    ' RitornaStringaSqlInventario has to be mirrored in this call.
                    cmdRpt = NuovoCommand(RitornaStringaSqlInventario(bnlStampaStagionale, strFiltri, bNascondiValori, False, bMostraPrezzo, bMostraCosto, bMostraST, strStampaSocieta, strTipoCosto, bScorta_minima, bStampaSoloVenduto, bStampaOrizzontale), getDefaultOpenConnection)
                    cmdRpt.CommandTimeout = Manager.CFGManager.RptTimeoutComandoSql
                    ' The full inventory query text is written to the system log before it runs,
                    ' so the exact SQL of each run can be read back afterwards.
                    MyLog.SystemInfo("viewReport", "Qry Inventario:" & vbCrLf & cmdRpt.CommandText, Nothing)
                    ' NomeReport is built after the SQL call because it reads strStampaSocieta. A
                    ' seasonal run grouped by company gives "Stampa Inventario Stagionale per
                    ' Società"; a run with any other value of strStampaSocieta ends in " per
                    ' Negozio".
                    NomeReport = "Stampa Inventario " & IIf(bnlStampaStagionale, "Stagionale", "") & IIf(strStampaSocieta = "Societa", " per Società", " per Negozio")
                    Using da As DbDataAdapter = NuovoDataAdapter(cmdRpt)
                        Using ds As New DataSet
                            da.Fill(ds, "comando")
                            Dim cr As New CrystalDecisions.CrystalReports.Engine.ReportDocument
                            ' A file of the same name under Reports\Pers takes precedence over the
                            ' standard one, for both orientations. The existence check runs on
                            ' every load, so a file placed there changes the layout without
                            ' rebuilding the program.
                            If bStampaOrizzontale Then
                                If System.IO.File.Exists(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\Pers\rptInventarioOriz.rpt")) Then
                                    cr.Load(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\Pers\rptInventarioOriz.rpt"))
                                Else
                                    cr.Load(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\rptInventarioOriz.rpt"))
                                End If
                            Else
                                If System.IO.File.Exists(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\Pers\rptInventario.rpt")) Then
                                    cr.Load(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\Pers\rptInventario.rpt"))
                                Else
                                    cr.Load(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\rptInventario.rpt"))
                                End If
                            End If
                            ' Per-level column setup. Articolo hides band, size and colour, and
                            ' shows article-level season only with bMostraST. Fascia shows band
                            ' and its line and hides size, colour and article-level season. Taglia
                            ' hides the article-level season objects and shows Stagione1 and
                            ' LineaST only with bMostraST.
                            Select Case tipo
                                Case "InventarioArticolo"
                                    cr.ReportDefinition.ReportObjects.Item("txtFascia").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtCL").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtTG").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("StagioneArticolo").ObjectFormat.EnableSuppress = Not bMostraST
                                    cr.ReportDefinition.ReportObjects.Item("LineaSTArticolo").ObjectFormat.EnableSuppress = Not bMostraST
                                Case "InventarioFascia"
                                    cr.ReportDefinition.ReportObjects.Item("LineaTG").ObjectFormat.EnableSuppress = bNascondiValori
                                    cr.ReportDefinition.ReportObjects.Item("txtFascia").ObjectFormat.EnableSuppress = False
                                    cr.ReportDefinition.ReportObjects.Item("txtCL").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtTG").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("LineaCL").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("LineaTG").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("LineaFascia").ObjectFormat.EnableSuppress = False
                                    cr.ReportDefinition.ReportObjects.Item("StagioneArticolo").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("LineaSTArticolo").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("Stagione1").ObjectFormat.EnableSuppress = Not bMostraST
                                    cr.ReportDefinition.ReportObjects.Item("LineaST").ObjectFormat.EnableSuppress = Not bMostraST
                                Case "InventarioTaglia"
                                    cr.ReportDefinition.ReportObjects.Item("StagioneArticolo").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("LineaSTArticolo").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("Stagione1").ObjectFormat.EnableSuppress = Not bMostraST
                                    cr.ReportDefinition.ReportObjects.Item("LineaST").ObjectFormat.EnableSuppress = Not bMostraST
                            End Select
                            ' The shared column switches follow the values left by the SQL
                            ' builder: cost objects need bMostraCosto, price objects need
                            ' bMostraPrezzo, sales-value objects need bStampaSoloVenduto, and
                            ' txtST needs bMostraST.
                            cr.ReportDefinition.ReportObjects.Item("txtST").ObjectFormat.EnableSuppress = Not bMostraST
                            cr.ReportDefinition.ReportObjects.Item("txtCosto").ObjectFormat.EnableSuppress = Not bMostraCosto
                            cr.ReportDefinition.ReportObjects.Item("txtPrezzo").ObjectFormat.EnableSuppress = Not bMostraPrezzo
                            cr.ReportDefinition.ReportObjects.Item("txtValoreVendite").ObjectFormat.EnableSuppress = Not bStampaSoloVenduto
                            cr.ReportDefinition.ReportObjects.Item("LineaCosto").ObjectFormat.EnableSuppress = Not bMostraCosto
                            cr.ReportDefinition.ReportObjects.Item("LineaPrezzo").ObjectFormat.EnableSuppress = Not bMostraPrezzo
                            cr.ReportDefinition.ReportObjects.Item("LineaCostoTotArticolo").ObjectFormat.EnableSuppress = Not bMostraCosto
                            cr.ReportDefinition.ReportObjects.Item("LineaPrezzoTotArticolo").ObjectFormat.EnableSuppress = Not bMostraPrezzo
                            cr.ReportDefinition.ReportObjects.Item("LineaCostoArticolo").ObjectFormat.EnableSuppress = Not bMostraCosto
                            cr.ReportDefinition.ReportObjects.Item("LineaPrezzoArticolo").ObjectFormat.EnableSuppress = Not bMostraPrezzo
                            cr.ReportDefinition.ReportObjects.Item("LineaCostoFascia").ObjectFormat.EnableSuppress = Not bMostraCosto
                            cr.ReportDefinition.ReportObjects.Item("LineaPrezzoFascia").ObjectFormat.EnableSuppress = Not bMostraPrezzo
                            cr.ReportDefinition.ReportObjects.Item("LineaPrezzoTotArticolo").ObjectFormat.EnableSuppress = Not bMostraPrezzo
                            cr.ReportDefinition.ReportObjects.Item("LineaVendite").ObjectFormat.EnableSuppress = Not bStampaSoloVenduto
                            cr.ReportDefinition.ReportObjects.Item("LineaVenditeFascia").ObjectFormat.EnableSuppress = Not bStampaSoloVenduto
                            cr.ReportDefinition.ReportObjects.Item("LineaVenditeTotArticolo").ObjectFormat.EnableSuppress = Not bStampaSoloVenduto
                            cr.ReportDefinition.ReportObjects.Item("LineaVenditeArticolo").ObjectFormat.EnableSuppress = Not bStampaSoloVenduto
                            cr.ReportDefinition.ReportObjects.Item("LineaVenditeGruppo").ObjectFormat.EnableSuppress = Not bStampaSoloVenduto
                            cr.ReportDefinition.ReportObjects.Item("LineaVenditeReparto").ObjectFormat.EnableSuppress = Not bStampaSoloVenduto
                            cr.ReportDefinition.ReportObjects.Item("LineaVenditeMarchio").ObjectFormat.EnableSuppress = Not bStampaSoloVenduto
                            cr.ReportDefinition.ReportObjects.Item("LineaVenditeNegozio").ObjectFormat.EnableSuppress = Not bStampaSoloVenduto
                            cr.ReportDefinition.ReportObjects.Item("Prezzo1").ObjectFormat.EnableSuppress = Not bMostraPrezzo
                            cr.ReportDefinition.ReportObjects.Item("PrezzoArticolo").ObjectFormat.EnableSuppress = Not bMostraPrezzo
                            cr.ReportDefinition.ReportObjects.Item("MediadiPrezzo1").ObjectFormat.EnableSuppress = Not bMostraPrezzo
                            cr.ReportDefinition.ReportObjects.Item("MediadiPrezzo2").ObjectFormat.EnableSuppress = Not bMostraPrezzo
                            ' bRiepilogoNegozi is True only when strStampaSocieta is exactly
                            ' "Societa". In that case the shop captions and totals are hidden and
                            ' the client ones shown, and the same value goes to the Riepilogo
                            ' parameter.
                            Dim bRiepilogoNegozi As Boolean = (strStampaSocieta = "Societa")
                            cr.ReportDefinition.ReportObjects.Item("txtNegozio").ObjectFormat.EnableSuppress = bRiepilogoNegozi
                            cr.ReportDefinition.ReportObjects.Item("txtTotaleNegozio").ObjectFormat.EnableSuppress = bRiepilogoNegozi
                            cr.ReportDefinition.ReportObjects.Item("txtCliente").ObjectFormat.EnableSuppress = Not bRiepilogoNegozi
                            cr.ReportDefinition.ReportObjects.Item("txtTotaleCliente").ObjectFormat.EnableSuppress = Not bRiepilogoNegozi
                            ' bNascondiValori hides the value and piece totals at group,
                            ' department, brand and shop level, together with their separator
                            ' lines.
                            cr.ReportDefinition.ReportObjects.Item("txtValore").ObjectFormat.EnableSuppress = bNascondiValori
                            cr.ReportDefinition.ReportObjects.Item("ValoreGruppo").ObjectFormat.EnableSuppress = bNascondiValori
                            cr.ReportDefinition.ReportObjects.Item("ValoreReparto").ObjectFormat.EnableSuppress = bNascondiValori
                            cr.ReportDefinition.ReportObjects.Item("ValoreMarchio").ObjectFormat.EnableSuppress = bNascondiValori
                            cr.ReportDefinition.ReportObjects.Item("ValoreNegozio").ObjectFormat.EnableSuppress = bNascondiValori
                            cr.ReportDefinition.ReportObjects.Item("CapiGruppo").ObjectFormat.EnableSuppress = bNascondiValori
                            cr.ReportDefinition.ReportObjects.Item("CapiReparto").ObjectFormat.EnableSuppress = bNascondiValori
                            cr.ReportDefinition.ReportObjects.Item("CapiMarchio").ObjectFormat.EnableSuppress = bNascondiValori
                            cr.ReportDefinition.ReportObjects.Item("CapiNegozio").ObjectFormat.EnableSuppress = bNascondiValori

                            cr.ReportDefinition.ReportObjects.Item("LineaValore").ObjectFormat.EnableSuppress = bNascondiValori
                            cr.ReportDefinition.ReportObjects.Item("LineaValoreTotArticolo").ObjectFormat.EnableSuppress = bNascondiValori
                            cr.ReportDefinition.ReportObjects.Item("LineaValoreArticolo").ObjectFormat.EnableSuppress = bNascondiValori
                            cr.ReportDefinition.ReportObjects.Item("LineaValoreGruppo").ObjectFormat.EnableSuppress = bNascondiValori
                            cr.ReportDefinition.ReportObjects.Item("LineaValoreReparto").ObjectFormat.EnableSuppress = bNascondiValori
                            cr.ReportDefinition.ReportObjects.Item("LineaValoreMarchio").ObjectFormat.EnableSuppress = bNascondiValori
                            cr.ReportDefinition.ReportObjects.Item("LineaValoreNegozio").ObjectFormat.EnableSuppress = bNascondiValori

                            cr.PrintOptions.PrinterName = mstrStampanteDefault
                            cr.SetDataSource(ds)
                            cr.Subreports(0).SetDataSource(ds)
                            'carica definition subreport
                            Try
                                cr.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                            End Try
                            CrystalReportViewer1.ReportSource = cr
                            cr.SetParameterValue("NascondiValori", bNascondiValori)
                            ' TipoStampa uses the ten-character prefix "Inventario" without
                            ' lower-casing, so it receives "Articolo", "Fascia" or "Taglia".
                            cr.SetParameterValue("TipoStampa", tipo.Substring(10))
                            cr.SetParameterValue("Riepilogo", bRiepilogoNegozi)
                            cr.SetParameterValue("TipoCosto", strTipoCosto)
                            cr.SetParameterValue("scorta_minima", bScorta_minima)
                            cr.SetParameterValue("VisualizzaValoreVendite", bStampaSoloVenduto)
                            ' settaParametri gets True for the portrait file and False for the
                            ' horizontal one, matching the file chosen above.
                            settaParametri(cr, Not bStampaOrizzontale)
                            myRpt = cr
                            myRpt.SummaryInfo.ReportTitle = NomeReport
                            ' When EsportaRecorsetStampaInTxt is enabled, the filled DataSet is
                            ' also passed to EsportaDsInUnFileTXT. The call sits inside the Using
                            ' block because the DataSet is disposed right after it.
                            If Manager.CFGManager.EsportaRecorsetStampaInTxt Then
                                EsportaDsInUnFileTXT(ds)
                            End If
                        End Using
                    End Using

                ' Movement history: strDettaglioFinoA sets how deep the detail goes. bPerData,
                ' which only the SQL builder can change, switches between two sets of date, code,
                ' brand and article objects.
                Case "StoricoMovimenti"
                    '*** STORICO MOVIMENTI ****************************************
                    '*** comando sql da "funzione" ***********************************
                    NomeReport = "Stampa Storico Movimenti"
                    Dim bPerData As Boolean = False
                    cmdRpt = NuovoCommand(RitornaStringaSqlStoricoMovimenti(strFiltri, bPerData), getDefaultOpenConnection)
                    cmdRpt.CommandTimeout = Manager.CFGManager.RptTimeoutComandoSql
                    Using da As DbDataAdapter = NuovoDataAdapter(cmdRpt)
                        Using ds As New DataSet
                            da.Fill(ds, "comando")
                            Dim cr As New CrystalDecisions.CrystalReports.Engine.ReportDocument
                            cr.Load(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\rptStoricoMovimenti.rpt"))
                            ' At Marchio depth the brand header is restyled, and the type, cost,
                            ' price, size, colour and season captions are hidden. At Articolo
                            ' depth the size, colour and season objects are hidden and both
                            ' description fields grow by 1000 in width.
                            Select Case strDettaglioFinoA
                                Case "Marchio"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxMarchio"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtMarchio"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                    cr.ReportDefinition.ReportObjects.Item("txtTipo").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtCosto").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtPrezzo").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtTG").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtCL").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtST").ObjectFormat.EnableSuppress = True
                                Case "Articolo"
                                    cr.ReportDefinition.ReportObjects.Item("txtTG").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtCL").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtST").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("Colore1").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("Taglia1").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("Stagione1").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("LineaCL").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("LineaTG").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("LineaST").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("DescArticolo1").Width += 1000
                                    cr.ReportDefinition.ReportObjects.Item("DescArticolo2").Width += 1000
                                Case "TagliaColore"
                                    ' "TagliaColore" is shortened to "Taglia", so the Dettaglio
                                    ' parameter becomes "taglia". strDettaglioFinoA is a field, so
                                    ' the shortened value stays after this call.
                                    strDettaglioFinoA = "Taglia"
                            End Select
                            ' These objects are driven in pairs by bPerData. With True, txtData,
                            ' txtCodice1, Data1, Data2, Articolo1 and DescArticolo1 are hidden
                            ' while txtCodice, txtMarchio, Articolo2 and DescArticolo2 show. With
                            ' False, it is the other way round.
                            cr.ReportDefinition.ReportObjects.Item("txtData").ObjectFormat.EnableSuppress = bPerData
                            cr.ReportDefinition.ReportObjects.Item("txtCodice1").ObjectFormat.EnableSuppress = bPerData
                            cr.ReportDefinition.ReportObjects.Item("txtCodice").ObjectFormat.EnableSuppress = Not bPerData
                            cr.ReportDefinition.ReportObjects.Item("Data1").ObjectFormat.EnableSuppress = bPerData
                            cr.ReportDefinition.ReportObjects.Item("Data2").ObjectFormat.EnableSuppress = bPerData
                            cr.ReportDefinition.ReportObjects.Item("txtMarchio").ObjectFormat.EnableSuppress = Not bPerData
                            cr.ReportDefinition.ReportObjects.Item("Articolo1").ObjectFormat.EnableSuppress = bPerData
                            cr.ReportDefinition.ReportObjects.Item("DescArticolo1").ObjectFormat.EnableSuppress = bPerData
                            cr.ReportDefinition.ReportObjects.Item("Articolo2").ObjectFormat.EnableSuppress = Not bPerData
                            cr.ReportDefinition.ReportObjects.Item("DescArticolo2").ObjectFormat.EnableSuppress = Not bPerData
                            cr.PrintOptions.PrinterName = mstrStampanteDefault
                            cr.SetDataSource(ds)
                            cr.Subreports(0).SetDataSource(ds)
                            'carica definition subreport
                            Try
                                cr.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                            End Try
                            CrystalReportViewer1.ReportSource = cr
                            cr.SetParameterValue("PerData", bPerData)
                            ' Dettaglio is strDettaglioFinoA lower-cased, so "Articolo" gives
                            ' "articolo". PerData forwards the flag that drove the object swap
                            ' above.
                            cr.SetParameterValue("Dettaglio", LCase(strDettaglioFinoA))
                            myRpt = cr
                            myRpt.SummaryInfo.ReportTitle = NomeReport
                            settaParametri(cr, True)
                        End Using
                    End Using

                ' Ordered versus loaded: same pattern as the order reports, using
                ' rptOrdinatoCaricato.rpt. The Fascia level also restyles the band header.
                Case "OrdinatoCaricatoFascia", "OrdinatoCaricatoArticolo", "OrdinatoCaricatoTaglia"
                    '*** ORDINATO CARICATO ********************************************
                    '*** comando sql "personalizzato" ********************************
                    '*** Funzione sql personalizzata per i vari report ***************
                    '*** Se la funzione torna parametri allora deve essere aggiunta **
                    '*** alla form della stampa ed impostata nel report sottostante **
                    cmdRpt = NuovoCommand(RitornaStringaSqlOrdinatoCaricato(strFiltri), getDefaultOpenConnection)
                    cmdRpt.CommandTimeout = Manager.CFGManager.RptTimeoutComandoSql
                    NomeReport = "Stampa ordinato su caricato"

                    Using da As DbDataAdapter = NuovoDataAdapter(cmdRpt)
                        Using ds As New DataSet
                            da.Fill(ds, "comando")
                            Dim cr As New CrystalDecisions.CrystalReports.Engine.ReportDocument
                            cr.Load(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\rptOrdinatoCaricato.rpt"))
                            Select Case tipo
                                Case "OrdinatoCaricatoFascia"
                                    If Not Opzioni = "" Then Opzioni = vbCrLf
                                    Opzioni = "Stampa per Fascia età"
                                    cr.ReportDefinition.ReportObjects.Item("txtTG").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtCL").ObjectFormat.EnableSuppress = True
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxFascia"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtFascia"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "OrdinatoCaricatoArticolo"
                                    If Not Opzioni = "" Then Opzioni = vbCrLf
                                    ' At Articolo level the Opzioni text mentions the age band
                                    ' only when size/colour handling is enabled; with
                                    ' DisabilitaTagliaColore True it reads "Stampa per Articolo".
                                    Opzioni = If(Manager.CFGManager.DisabilitaTagliaColore, "Stampa per Articolo", "Stampa per Fascia età e Articolo")
                                    cr.ReportDefinition.ReportObjects.Item("txtTG").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtCL").ObjectFormat.EnableSuppress = True
                                Case "OrdinatoCaricatoTaglia"
                                    If Not Opzioni = "" Then Opzioni = vbCrLf
                                    Opzioni = "Stampa per Fascia età, Articolo, Taglia e Colore"
                            End Select
                            cr.PrintOptions.PrinterName = mstrStampanteDefault
                            cr.SetDataSource(ds)
                            cr.Subreports(0).SetDataSource(ds)
                            'carica definition subreport
                            Try
                                cr.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                            End Try
                            CrystalReportViewer1.ReportSource = cr
                            ' "OrdinatoCaricato" has sixteen characters, so
                            ' "OrdinatoCaricatoTaglia" yields "taglia".
                            cr.SetParameterValue("Dettaglio", LCase(tipo.Substring(16)))
                            myRpt = cr
                            myRpt.SummaryInfo.ReportTitle = NomeReport
                            settaParametri(cr, True)
                        End Using
                    End Using

                ' Manual stock movements use rptMoMa.rpt, with detail by adjustment number, by
                ' article, or by size and colour. The first two levels hide the size, colour and
                ' season captions.
                Case "MoMaNumero", "MoMaArticolo", "MoMaTaglia"
                    '*** MOVIMENTI MANUALI *******************************************
                    '*** comando sql "personalizzato" ********************************
                    '*** Funzione sql personalizzata per i vari report ***************
                    '*** Se la funzione torna parametri allora deve essere aggiunta **
                    '*** alla form della stampa ed impostata nel report sottostante **
                    cmdRpt = NuovoCommand(RitornaStringaSqlMoMa(strFiltri), getDefaultOpenConnection)
                    cmdRpt.CommandTimeout = Manager.CFGManager.RptTimeoutComandoSql
                    NomeReport = "Stampa Movimenti Manuali di Carico/Scarico"

                    Using da As DbDataAdapter = NuovoDataAdapter(cmdRpt)
                        Using ds As New DataSet
                            da.Fill(ds, "comando")
                            Dim cr As New CrystalDecisions.CrystalReports.Engine.ReportDocument
                            cr.Load(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\rptMoMa.rpt"))
                            Select Case tipo
                                Case "MoMaNumero"
                                    If Not Opzioni = "" Then Opzioni = vbCrLf
                                    Opzioni = "Stampa per Rettifica"
                                    cr.ReportDefinition.ReportObjects.Item("txtTG").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtCL").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtST").ObjectFormat.EnableSuppress = True
                                Case "MoMaArticolo"
                                    If Not Opzioni = "" Then Opzioni = vbCrLf
                                    Opzioni = "Stampa per numero Rettifica e Articolo"
                                    cr.ReportDefinition.ReportObjects.Item("txtTG").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtCL").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtST").ObjectFormat.EnableSuppress = True
                                Case "MoMaTaglia"
                                    If Not Opzioni = "" Then Opzioni = vbCrLf
                                    Opzioni = "Stampa per Rettifica, Articolo, Taglia e Colore"
                            End Select
                            cr.PrintOptions.PrinterName = mstrStampanteDefault
                            cr.SetDataSource(ds)
                            cr.Subreports(0).SetDataSource(ds)
                            'carica definition subreport
                            Try
                                cr.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                            End Try
                            CrystalReportViewer1.ReportSource = cr
                            ' "MoMa" has four characters, so the parameter is "numero", "articolo"
                            ' or "taglia".
                            cr.SetParameterValue("Dettaglio", LCase(tipo.Substring(4)))
                            myRpt = cr
                            myRpt.SummaryInfo.ReportTitle = NomeReport
                            settaParametri(cr, True)
                        End Using
                    End Using

                ' Stock across shops accepts between 1 and 10 selected shops. Outside that range,
                ' a message is shown, the current view is unloaded and the routine exits before
                ' any query runs. The Finally block still resets cursors and visibility, and
                ' cancellaTabelleTmp is skipped.
                Case "GiacenzaNegozi"
                    NomeReport = "Giacenza in Negozi"
                    If NegoziClienti.Count = 0 Then
                        frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                        frmDorvoRio.objCurrentView.UnloadObjectView()
                        Exit Sub
                    End If
                    If NegoziClienti.Count > 10 Then
                        frmMsgBox.MostraMessaggio("Selezionare al massimo 10 negozi!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                        frmDorvoRio.objCurrentView.UnloadObjectView()
                        Exit Sub
                    End If

                    '*** GIACENZE NEGOZI *********************************************
                    '*** comando sql "personalizzato" ********************************
                    '*** Funzione sql personalizzata per i vari report ***************
                    '*** Se la funzione torna parametri allora deve essere aggiunta **
                    '*** alla form della stampa ed impostata nel report sottostante **
                    cmdRpt = NuovoCommand(RitornaStringaSqlGiacenzaNegozi(strFiltri), getDefaultOpenConnection)
                    cmdRpt.CommandTimeout = Manager.CFGManager.RptTimeoutComandoSql
                    Using da As DbDataAdapter = NuovoDataAdapter(cmdRpt)
                        Using ds As New DataSet
                            da.Fill(ds, "comando")
                            Dim cr As New CrystalDecisions.CrystalReports.Engine.ReportDocument
                            cr.Load(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\rptGiacenzeNegozi.rpt"))
                            ' txtST shows only when bTgColore is True and seasons are enabled. For
                            ' example, bTgColore True with DisabilitaStagione False shows it; any
                            ' other combination hides it.
                            cr.ReportDefinition.ReportObjects.Item("txtST").ObjectFormat.EnableSuppress = Not (bTgColore = True AndAlso Manager.CFGManager.DisabilitaStagione = False)
                            cr.ReportDefinition.ReportObjects.Item("txtCL").ObjectFormat.EnableSuppress = Not bTgColore
                            cr.ReportDefinition.ReportObjects.Item("txtTG").ObjectFormat.EnableSuppress = Not bTgColore
                            cr.ReportDefinition.ReportObjects.Item("Collezione1").ObjectFormat.EnableSuppress = Manager.CFGManager.DisabilitaStagione
                            ' The chosen depth restyles its own group header. At Articolo depth
                            ' with bTgColore set, the depth becomes "Taglia", and the field keeps
                            ' that value after the call.
                            Select Case strDettaglioFinoA
                                Case "Marchio"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxMarchio"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtMarchio"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Reparto"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxReparto"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtReparto"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Gruppo"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxGruppo"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtGruppo"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Famiglia"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxFamiglia"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtFamiglia"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Fascia"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxFascia"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtFascia"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Articolo"
                                    If bTgColore Then
                                        strDettaglioFinoA = "Taglia"
                                    End If
                            End Select
                            cr.PrintOptions.PrinterName = mstrStampanteDefault
                            cr.SetDataSource(ds)
                            cr.Subreports(0).SetDataSource(ds)
                            'carica definition subreport
                            Try
                                cr.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                            End Try
                            CrystalReportViewer1.ReportSource = cr
                            myRpt = cr
                            myRpt.SummaryInfo.ReportTitle = NomeReport
                            ' settaParametriGiacenzeNegozi runs before the shared settaParametri,
                            ' which here receives False.
                            settaParametriGiacenzeNegozi(cr)
                            settaParametri(cr, False)
                        End Using
                    End Using

                ' Shop situation summary: the first field of strFiltri is a summary flag. Without
                ' it at most three shops may be selected; with it, any number from one upward.
                Case "RiepilogoNegozi"
                    NomeReport = "Situazione Negozi"
                    'Inserimento dei filtri che riguardano gli operatori aggiunti come ultimo campo in Filtri
                    'e ricontrollati più giù per verificare che siano tutti i movimenti non solo lo scontrino
                    Dim bAtStampaRiepilogativa As Boolean = False
                    ' With an empty strFiltri the flag stays False. Otherwise the first semicolon
                    ' field is parsed: "True;x" sets the flag, and text TryParse cannot read
                    ' leaves it False.
                    If Not strFiltri = "" Then
                        Try
                            Dim arr As String() = strFiltri.Split(Char.Parse(";"))
                            Boolean.TryParse(arr.GetValue(0).ToString(), bAtStampaRiepilogativa)
                        Catch ex As Exception
                        End Try
                    End If

                    '*** RIEPILOGO NEGOZI ********************************************
                    '*** comando sql "personalizzato" ********************************
                    '*** Funzione sql personalizzata per i vari report ***************
                    '*** Se la funzione torna parametri allora deve essere aggiunta **
                    '*** alla form della stampa ed impostata nel report sottostante **
                    If NegoziClienti.Count = 0 Then
                        frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                        frmDorvoRio.objCurrentView.UnloadObjectView()
                        Exit Sub
                    End If
                    ' The three-shop limit applies only to the detailed print. A count of zero has
                    ' already been rejected above, whatever the flag says.
                    If bAtStampaRiepilogativa = False AndAlso NegoziClienti.Count > 3 Then
                        frmMsgBox.MostraMessaggio("Selezionare al massimo 3 negozi!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                        frmDorvoRio.objCurrentView.UnloadObjectView()
                        Exit Sub
                    End If

                    cmdRpt = NuovoCommand(RitornaStringaSqlRiepilogoNegozi(strFiltri), getDefaultOpenConnection)
                    cmdRpt.CommandTimeout = Manager.CFGManager.RptTimeoutComandoSql
                    Using da As DbDataAdapter = NuovoDataAdapter(cmdRpt)
                        Using ds As New DataSet
                            da.Fill(ds, "comando")
                            Dim cr As New CrystalDecisions.CrystalReports.Engine.ReportDocument
                            cr.Load(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\rptRiepilogoNegozi.rpt"))
                            cr.ReportDefinition.ReportObjects.Item("txtST").ObjectFormat.EnableSuppress = Not bTgColore
                            cr.ReportDefinition.ReportObjects.Item("txtCL").ObjectFormat.EnableSuppress = Not bTgColore
                            cr.ReportDefinition.ReportObjects.Item("txtTG").ObjectFormat.EnableSuppress = Not bTgColore
                            cr.ReportDefinition.ReportObjects.Item("txtST").ObjectFormat.EnableSuppress = Manager.CFGManager.DisabilitaStagione()
                            cr.ReportDefinition.ReportObjects.Item("Stagione1").ObjectFormat.EnableSuppress = Manager.CFGManager.DisabilitaStagione()
                            Select Case strDettaglioFinoA
                                Case "Marchio"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxMarchio"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtMarchio"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Reparto"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxReparto"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtReparto"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Gruppo"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxGruppo"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtGruppo"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Famiglia"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxFamiglia"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtFamiglia"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Fascia"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxFascia"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtFascia"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Articolo"
                                    If bTgColore Then
                                        strDettaglioFinoA = "Taglia"
                                    End If
                            End Select
                            cr.PrintOptions.PrinterName = mstrStampanteDefault
                            cr.SetDataSource(ds)
                            cr.Subreports(0).SetDataSource(ds)
                            'carica definition subreport
                            Try
                                cr.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                            End Try
                            CrystalReportViewer1.ReportSource = cr
                            ' Riepilogativa forwards the flag read from strFiltri, and Dettaglio
                            ' uses strDettaglioFinoA after any change to "Taglia" made above.
                            cr.SetParameterValue("Dettaglio", LCase(strDettaglioFinoA))
                            cr.SetParameterValue("Riepilogativa", bAtStampaRiepilogativa)
                            myRpt = cr
                            myRpt.SummaryInfo.ReportTitle = NomeReport
                            settaParametri(cr, False)
                        End Using
                    End Using

                ' Best sellers compared across shops: same shop checks and same summary flag from
                ' strFiltri as the shop summary, but using rptPiuVendutoPerNegozi.rpt.
                Case "PiuVendutoNegozi"
                    NomeReport = "Più Venduto comparativa tra Negozi"
                    'Inserimento dei filtri che riguardano gli operatori aggiunti come ultimo campo in Filtri
                    'e ricontrollati più giù per verificare che siano tutti i movimenti non solo lo scontrino
                    Dim bAtStampaRiepilogativa As Boolean = False
                    If Not strFiltri = "" Then
                        Try
                            Dim arr As String() = strFiltri.Split(Char.Parse(";"))
                            Boolean.TryParse(arr.GetValue(0).ToString(), bAtStampaRiepilogativa)
                        Catch ex As Exception
                        End Try
                    End If

                    '*** PIU' VENDUTO PER NEGOZI ********************************************
                    '*** comando sql "personalizzato" ********************************
                    '*** Funzione sql personalizzata per i vari report ***************
                    '*** Se la funzione torna parametri allora deve essere aggiunta **
                    '*** alla form della stampa ed impostata nel report sottostante **

                    If NegoziClienti.Count = 0 Then
                        frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                        frmDorvoRio.objCurrentView.UnloadObjectView()
                        Exit Sub
                    End If
                    If bAtStampaRiepilogativa = False AndAlso NegoziClienti.Count > 3 Then
                        frmMsgBox.MostraMessaggio("Selezionare al massimo 3 negozi!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                        frmDorvoRio.objCurrentView.UnloadObjectView()
                        Exit Sub
                    End If

                    cmdRpt = NuovoCommand(RitornaStringaSqlPiuVendutoPerNegozi(strFiltri), getDefaultOpenConnection)
                    cmdRpt.CommandTimeout = Manager.CFGManager.RptTimeoutComandoSql
                    Using da As DbDataAdapter = NuovoDataAdapter(cmdRpt)
                        Using ds As New DataSet
                            da.Fill(ds, "comando")
                            Dim cr As New CrystalDecisions.CrystalReports.Engine.ReportDocument
                            cr.Load(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\rptPiuVendutoPerNegozi.rpt"))
                            cr.ReportDefinition.ReportObjects.Item("txtST").ObjectFormat.EnableSuppress = Not bTgColore
                            cr.ReportDefinition.ReportObjects.Item("txtCL").ObjectFormat.EnableSuppress = Not bTgColore
                            cr.ReportDefinition.ReportObjects.Item("txtTG").ObjectFormat.EnableSuppress = Not bTgColore
                            Select Case strDettaglioFinoA
                                Case "Marchio"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxMarchio"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtMarchio"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Reparto"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxReparto"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtReparto"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Gruppo"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxGruppo"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtGruppo"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Famiglia"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxFamiglia"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtFamiglia"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Fascia"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxFascia"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtFascia"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Articolo"
                                    If bTgColore Then
                                        strDettaglioFinoA = "Taglia"
                                    End If
                            End Select
                            cr.PrintOptions.PrinterName = mstrStampanteDefault
                            cr.SetDataSource(ds)
                            cr.Subreports(0).SetDataSource(ds)
                            'carica definition subreport
                            Try
                                cr.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                            End Try
                            CrystalReportViewer1.ReportSource = cr
                            myRpt = cr
                            myRpt.SummaryInfo.ReportTitle = NomeReport
                            ' Dettaglio is set after the viewer and myRpt assignments and reads
                            ' strDettaglioFinoA after any change to "Taglia" above.
                            cr.SetParameterValue("Dettaglio", LCase(strDettaglioFinoA))
                            settaParametri(cr, False)
                        End Using
                    End Using
                ' Fidelity-card sales: the SQL builder takes no arguments, and the Negozi_Clienti
                ' field is set to a customer label before the report is prepared.
                Case "VenditeCard"
                    NomeReport = "Vendite con Fidelity card"
                    Negozi_Clienti = "Clienti selezionati:"
                    '*** VENDITE CON FIDELITY CARD ***********************************
                    '*** comando sql "personalizzato" ********************************
                    cmdRpt = NuovoCommand(RitornaStringaSqlVendutoCard(), getDefaultOpenConnection)

                    cmdRpt.CommandTimeout = Manager.CFGManager.RptTimeoutComandoSql
                    Using da As DbDataAdapter = NuovoDataAdapter(cmdRpt)
                        Using ds As New DataSet
                            da.Fill(ds, "comando")
                            Dim cr As New CrystalDecisions.CrystalReports.Engine.ReportDocument
                            cr.Load(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\rptVenditeCard.rpt"))
                            ' Depth names here include Card, Negozio and Data as well as the
                            ' article hierarchy. Each one restyles its own header, and Articolo
                            ' with bTgColore becomes "Taglia".
                            Select Case strDettaglioFinoA
                                Case "Card"
                                    ' At Card depth the customer group no longer forces a new
                                    ' page, and its header gets a white box and a black regular
                                    ' Courier New caption.
                                    cr.ReportDefinition.Sections("GruppoCliente").SectionFormat.EnableNewPageBefore = False
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxCliente"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtCliente"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtCliente"), TextObject).Color = Color.Black
                                Case "Negozio"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxNegozio"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtNegozio"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Data"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxData"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtData"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Marchio"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxMarchio"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtMarchio"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Fascia"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxFascia"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtFascia"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Reparto"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxReparto"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtReparto"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Gruppo"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxGruppo"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtGruppo"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Famiglia"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxFamiglia"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtFamiglia"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Articolo"
                                    If bTgColore Then
                                        strDettaglioFinoA = "Taglia"
                                    End If
                            End Select
                            cr.ReportDefinition.ReportObjects.Item("txtTG").ObjectFormat.EnableSuppress = Not bTgColore
                            cr.ReportDefinition.ReportObjects.Item("txtCL").ObjectFormat.EnableSuppress = Not bTgColore
                            cr.PrintOptions.PrinterName = mstrStampanteDefault
                            cr.SetDataSource(ds)
                            cr.Subreports(0).SetDataSource(ds)
                            'carica definition subreport
                            Try
                                cr.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                            End Try
                            CrystalReportViewer1.ReportSource = cr

                            cr.SetParameterValue("Dettaglio", LCase(strDettaglioFinoA))

                            myRpt = cr
                            myRpt.SummaryInfo.ReportTitle = NomeReport
                            settaParametri(cr, True)
                        End Using
                    End Using

                ' Best-seller statistics: the VisualizzaGiacenza parameter is derived from DTda
                ' and the seasonal flag rather than from configuration.
                Case "StatisticaPiuVenduto"
                    '*** STATISTICA PIU' VENDUTO *************************************
                    '*** comando sql "personalizzato" ********************************
                    '*** Funzione sql personalizzata per i vari report ***************
                    '*** Se la funzione torna parametri allora deve essere aggiunta **
                    '*** alla form della stampa ed impostata nel report sottostante **
                    NomeReport = "Stampa statistica del più venduto "
                    cmdRpt = NuovoCommand(RitornaStringaSqlPiuVenduto(strFiltri), getDefaultOpenConnection)
                    cmdRpt.CommandTimeout = Manager.CFGManager.RptTimeoutComandoSql
                    ' bNonStampa is True when DTda is empty, or when DTda is set and the print is
                    ' seasonal. It is False only for a non-seasonal print with a start date. The
                    ' value becomes the VisualizzaGiacenza parameter.
                    Dim bNonStampa As Boolean
                    If DTda = "" Then
                        bNonStampa = True
                    Else
                        If bnlStampaStagionale Then
                            bNonStampa = True
                        Else
                            bNonStampa = False
                        End If
                    End If
                    Using da As DbDataAdapter = NuovoDataAdapter(cmdRpt)
                        Using ds As New DataSet
                            da.Fill(ds, "comando")
                            Dim cr As New CrystalDecisions.CrystalReports.Engine.ReportDocument
                            cr.Load(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\rptStatisticaPiuVenduto.rpt"))
                            cr.ReportDefinition.ReportObjects.Item("txtTG").ObjectFormat.EnableSuppress = Not bTgColore
                            cr.ReportDefinition.ReportObjects.Item("txtCL").ObjectFormat.EnableSuppress = Not bTgColore
                            cr.ReportDefinition.ReportObjects.Item("Colore1").ObjectFormat.EnableSuppress = Not bTgColore
                            cr.ReportDefinition.ReportObjects.Item("Taglia1").ObjectFormat.EnableSuppress = Not bTgColore
                            cr.ReportDefinition.ReportObjects.Item("Line4").ObjectFormat.EnableSuppress = Not bTgColore
                            cr.ReportDefinition.ReportObjects.Item("Line5").ObjectFormat.EnableSuppress = Not bTgColore
                            cr.ReportDefinition.ReportObjects.Item("Line9").ObjectFormat.EnableSuppress = Not bTgColore
                            cr.ReportDefinition.ReportObjects.Item("Line10").ObjectFormat.EnableSuppress = Not bTgColore
                            cr.PrintOptions.PrinterName = mstrStampanteDefault
                            cr.SetDataSource(ds)
                            cr.Subreports(0).SetDataSource(ds)
                            'carica definition subreport
                            Try
                                cr.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                            End Try
                            CrystalReportViewer1.ReportSource = cr
                            ' NumeroMassimoRigaPerNegozio forwards intNumeroMassimoRigaPerNegozio,
                            ' and the size/colour objects above follow bTgColore.
                            cr.SetParameterValue("NumeroMassimoRigaPerNegozio", intNumeroMassimoRigaPerNegozio)
                            cr.SetParameterValue("VisualizzaGiacenza", bNonStampa)
                            myRpt = cr
                            myRpt.SummaryInfo.ReportTitle = NomeReport
                            settaParametri(cr, True)
                        End Using
                    End Using


                ' Sales in period requires at least one shop. The builder is called with True as
                ' its first argument, plus locals whose values after the call decide the
                ' orientation, the title and the cost type.
                Case "StagioneNelPeriodo"

                    'Inserimento dei filtri che riguardano gli operatori aggiunti come ultimo campo in Filtri
                    'e ricontrollati più giù per verificare che siano tutti i movimenti non solo lo scontrino
                    Dim strStampaSocieta As String = "Nessuno"
                    Dim strTipoCosto As String = "CMP"
                    Dim bStampaOrizzontale As Boolean = False
                    Dim bScorta_minima As Integer = 0
                    Dim cplt As String

                    If NegoziClienti.Count = 0 Then
                        frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                        frmDorvoRio.objCurrentView.UnloadObjectView()
                        Exit Sub
                    End If



                    ' blnStampaSoloArticoliVendutiNelPeriodo is passed straight through.
                    ' strStampaSocieta, strTipoCosto, bScorta_minima and bStampaOrizzontale start
                    ' at their defaults and are read again after the call.
                    cmdRpt = NuovoCommand(RitornaStringaSqlStampaStatisticaStagione(True, strFiltri, strTipoCosto, bScorta_minima, blnStampaSoloArticoliVendutiNelPeriodo, strStampaSocieta, bStampaOrizzontale), getDefaultOpenConnection)
                    cmdRpt.CommandTimeout = Manager.CFGManager.RptTimeoutComandoSql
                    ' The title suffix is " per Società" only when strStampaSocieta is exactly
                    ' "Societa"; the default "Nessuno" gives " per Negozio".
                    NomeReport = "Statistica Vendite nel periodo" & IIf(strStampaSocieta = "Societa", " per Società", " per Negozio")
                    Using da As DbDataAdapter = NuovoDataAdapter(cmdRpt)
                        Using ds As New DataSet
                            da.Fill(ds, "comando")
                            Dim cr As New CrystalDecisions.CrystalReports.Engine.ReportDocument
                            ' The horizontal flag picks the Oriz layout. This branch checks no
                            ' Reports\Pers override.
                            If bStampaOrizzontale Then
                                cr.Load(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\rptStatisticaStagioneNelPeriodoOriz.rpt"))
                            Else
                                cr.Load(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\rptStatisticaStagioneNelPeriodo.rpt"))
                            End If
                            Select Case strDettaglioFinoA
                                Case "Negozio"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxNegozio"), BoxObject).FillColor = Color.White
                                    ' At Negozio depth the shop box gets a white fill,
                                    ' LineThickness 10 and Top 0. txtNegozio is swapped for
                                    ' txtNegozio1, and the shop header section stops forcing a new
                                    ' page.
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxNegozio"), BoxObject).LineThickness = 10
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxNegozio"), BoxObject).Top = 0
                                    cr.ReportDefinition.ReportObjects.Item("txtNegozio").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtNegozio1").ObjectFormat.EnableSuppress = False
                                    cr.ReportDefinition.Sections("TestataNegozio").SectionFormat.EnableNewPageBefore = False
                                Case "Marchio"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxMarchio"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtMarchio"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Fascia"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxFascia"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtFascia"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Reparto"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxReparto"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtReparto"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Gruppo"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxGruppo"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtGruppo"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Famiglia"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxFamiglia"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtFamiglia"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                ' At Articolo depth, Opzioni states whether size/colour detail is
                                ' included. With bTgColore set, the depth becomes "Taglia" for the
                                ' Dettaglio parameter.
                                Case "Articolo"
                                    If Not Opzioni = "" Then Opzioni = vbCrLf
                                    Opzioni = "Stampa per Articolo" & IIf(bTgColore, ", con dettaglio taglia e colore.", ".")
                                    'attiva stampa dettaglio colore taglia
                                    If bTgColore Then strDettaglioFinoA = "Taglia"
                            End Select

                            ' Size/colour captions, lines and fields all follow bTgColore here,
                            ' whatever the depth.
                            cr.ReportDefinition.ReportObjects.Item("txtTG").ObjectFormat.EnableSuppress = Not bTgColore
                            cr.ReportDefinition.ReportObjects.Item("txtCL").ObjectFormat.EnableSuppress = Not bTgColore
                            cr.ReportDefinition.ReportObjects.Item("LineaTG").ObjectFormat.EnableSuppress = Not bTgColore
                            cr.ReportDefinition.ReportObjects.Item("LineaCL").ObjectFormat.EnableSuppress = Not bTgColore
                            cr.ReportDefinition.ReportObjects.Item("Colore1").ObjectFormat.EnableSuppress = Not bTgColore
                            cr.ReportDefinition.ReportObjects.Item("Taglia1").ObjectFormat.EnableSuppress = Not bTgColore
                            ' Company grouping relabels the shop captions: "Soc.:" on txtNegozio
                            ' and "Società:" on txtNegozioTitolo.
                            If strStampaSocieta = "Societa" Then
                                DirectCast(cr.ReportDefinition.ReportObjects.Item("txtNegozio"), TextObject).Text = "Soc.:"
                                DirectCast(cr.ReportDefinition.ReportObjects.Item("txtNegozioTitolo"), TextObject).Text = "Società:"
                            End If
                            cr.PrintOptions.PrinterName = mstrStampanteDefault
                            cr.SetDataSource(ds)
                            cr.Subreports(0).SetDataSource(ds)
                            'carica definition subreport
                            Try
                                cr.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                            End Try
                            CrystalReportViewer1.ReportSource = cr
                            cr.SetParameterValue("Dettaglio", LCase(strDettaglioFinoA))
                            ' DTda and DTa are read as yyyyMMdd text: characters 0-3 give the
                            ' year, 4-5 the month and 6-7 the day. These go to DateSerial and are
                            ' printed in the current culture's short date format. A seasonal print
                            ' shows both bounds plus Anno and Stagione; otherwise only the end
                            ' date is shown. A string shorter than eight characters makes
                            ' Substring throw into the outer Catch.
                            If bnlStampaStagionale Then
                                cplt = "STAGIONE " & Anno & Stagione & "(" & DateSerial(CInt(DTda.Substring(0, 4)), CInt(DTda.Substring(4, 2)), CInt(DTda.Substring(6, 2))).ToShortDateString & " -" & DateSerial(CInt(DTa.Substring(0, 4)), CInt(DTa.Substring(4, 2)), CInt(DTa.Substring(6, 2))).ToShortDateString & ")"
                            Else
                                Dim descrizione As String = "DATI al "
                                cplt = descrizione & DateSerial(CInt(DTa.Substring(0, 4)), CInt(DTa.Substring(4, 2)), CInt(DTa.Substring(6, 2))).ToShortDateString
                            End If

                            cr.SetParameterValue("TitoloStagione", cplt)


                            ' The period title starts as "PERIODO". A start date from DTdaPeriodo
                            ' is appended when DTda is non-empty, and an end date from DTaPeriodo
                            ' when DTa is non-empty.
                            cplt = "PERIODO"
                            If DTda <> "" Then
                                cplt = cplt & " " & DateSerial(CInt(DTdaPeriodo.Substring(0, 4)), CInt(DTdaPeriodo.Substring(4, 2)), CInt(DTdaPeriodo.Substring(6, 2))).ToShortDateString
                            End If
                            If DTa <> "" Then
                                cplt = cplt & "-" & DateSerial(CInt(DTaPeriodo.Substring(0, 4)), CInt(DTaPeriodo.Substring(4, 2)), CInt(DTaPeriodo.Substring(6, 2))).ToShortDateString
                            End If
                            cr.SetParameterValue("TitoloPeriodo", cplt)

                            ' The warning threshold comes from SogliaReportStatVenduto.
                            ' StampaDisponibilita receives the negation of
                            ' blnVisualizzaDisponibilitaInVendutoNelPeriodo, while StampaPrezzo
                            ' and StampaValore receive their flags unchanged.
                            cr.SetParameterValue("PercentualeDiSegnalazione", Manager.CFGManager.SogliaReportStatVenduto)
                            cr.SetParameterValue("TipoCosto", strTipoCosto)
                            cr.SetParameterValue("StampaDisponibilita", Not blnVisualizzaDisponibilitaInVendutoNelPeriodo)
                            cr.SetParameterValue("StampaPrezzo", blnNascondiImportoInVendutoNelPeriodo)
                            cr.SetParameterValue("StampaValore", blnNascondiValoreInVendutoNelPeriodo)
                            myRpt = cr
                            myRpt.SummaryInfo.ReportTitle = NomeReport
                            settaParametri(cr, Not bStampaOrizzontale)
                        End Using
                    End Using

                ' Season statistics requires at least one shop. The builder gets False for its
                ' first, sold-only and horizontal arguments, and the value of strStampaSocieta
                ' after the call picks the title.
                Case "StatisticaStagione"

                    'Inserimento dei filtri che riguardano gli operatori aggiunti come ultimo campo in Filtri
                    'e ricontrollati più giù per verificare che siano tutti i movimenti non solo lo scontrino
                    Dim strStampaSocieta As String = "Nessuno"
                    Dim strTipoCosto As String = "CMP"
                    Dim bScorta_minima As Integer = 0
                    Dim cplt As String

                    If NegoziClienti.Count = 0 Then
                        frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                        frmDorvoRio.objCurrentView.UnloadObjectView()
                        Exit Sub
                    End If



                    cmdRpt = NuovoCommand(RitornaStringaSqlStampaStatisticaStagione(False, strFiltri, strTipoCosto, bScorta_minima, False, strStampaSocieta, False), getDefaultOpenConnection)
                    cmdRpt.CommandTimeout = Manager.CFGManager.RptTimeoutComandoSql
                    ' ToUpper makes this title choice case-insensitive: "Negozio" and "NEGOZIO"
                    ' both give the per-shop title, and the default "Nessuno" falls to the general
                    ' one.
                    Select Case strStampaSocieta.ToUpper
                        Case "NEGOZIO"
                            NomeReport = "Situazione Venduto per Negozio"
                        Case "SOCIETA"
                            NomeReport = "Situazione Venduto per Società"
                        Case Else
                            NomeReport = "Situazione Venduto generale"
                    End Select
                    Using da As DbDataAdapter = NuovoDataAdapter(cmdRpt)
                        Using ds As New DataSet
                            da.Fill(ds, "comando")
                            Dim cr As New CrystalDecisions.CrystalReports.Engine.ReportDocument
                            ' A Reports\Pers copy of rptStatisticaStagione.rpt, when present, is
                            ' loaded instead of the standard file.
                            If System.IO.File.Exists(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\Pers\rptStatisticaStagione.rpt")) Then
                                cr.Load(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\Pers\rptStatisticaStagione.rpt"))
                            Else
                                cr.Load(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\rptStatisticaStagione.rpt"))
                            End If
                            Select Case strDettaglioFinoA
                                Case "Negozio"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxNegozio"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxNegozio"), BoxObject).LineThickness = 10
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxNegozio"), BoxObject).Top = 0
                                    cr.ReportDefinition.ReportObjects.Item("txtNegozio").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtNegozio1").ObjectFormat.EnableSuppress = False
                                    cr.ReportDefinition.Sections("TestataNegozio").SectionFormat.EnableNewPageBefore = False
                                Case "Marchio"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxMarchio"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtMarchio"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Fascia"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxFascia"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtFascia"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Reparto"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxReparto"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtReparto"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Gruppo"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxGruppo"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtGruppo"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Famiglia"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxFamiglia"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtFamiglia"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Articolo"
                                    If Not Opzioni = "" Then Opzioni = vbCrLf
                                    Opzioni = "Stampa per Articolo" & IIf(bTgColore, ", con dettaglio taglia e colore.", ".")
                                    'attiva stampa dettaglio colore taglia
                                    If bTgColore Then strDettaglioFinoA = "Taglia"
                            End Select

                            cr.ReportDefinition.ReportObjects.Item("txtTG").ObjectFormat.EnableSuppress = Not bTgColore
                            cr.ReportDefinition.ReportObjects.Item("txtCL").ObjectFormat.EnableSuppress = Not bTgColore
                            cr.PrintOptions.PrinterName = mstrStampanteDefault
                            cr.SetDataSource(ds)
                            cr.Subreports(0).SetDataSource(ds)
                            'carica definition subreport
                            Try
                                cr.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                            End Try
                            CrystalReportViewer1.ReportSource = cr
                            ' Same yyyyMMdd slicing as in the sales-in-period branch. The sentence
                            ' built here becomes the TitoloStagione parameter.
                            If bnlStampaStagionale Then
                                cplt = "Situazione venduto per la STAGIONE " & Anno & Stagione & " dal " & DateSerial(CInt(DTda.Substring(0, 4)), CInt(DTda.Substring(4, 2)), CInt(DTda.Substring(6, 2))).ToShortDateString & " al " & DateSerial(CInt(DTa.Substring(0, 4)), CInt(DTa.Substring(4, 2)), CInt(DTa.Substring(6, 2))).ToShortDateString
                            Else
                                Dim descrizione As String = "Situazione venduto al "
                                cplt = descrizione & DateSerial(CInt(DTa.Substring(0, 4)), CInt(DTa.Substring(4, 2)), CInt(DTa.Substring(6, 2))).ToShortDateString
                            End If
                            cr.SetParameterValue("Dettaglio", LCase(strDettaglioFinoA))
                            cr.SetParameterValue("PercentualeDiSegnalazione", Manager.CFGManager.SogliaReportStatVenduto)
                            cr.SetParameterValue("TitoloStagione", cplt)
                            cr.SetParameterValue("TipoCosto", strTipoCosto)
                            cr.SetParameterValue("scorta_minima", bScorta_minima)
                            ' TipoPercentuale and the Text24 caption both follow
                            ' blnTipoPercentuale: "%Ric" when True, "%Mar" when False.
                            ' ValoriconPrezzoDiVendita forwards blnStampaConPrezzoDiVendita.
                            cr.SetParameterValue("TipoPercentuale", blnTipoPercentuale)
                            cr.SetParameterValue("ValoriconPrezzoDiVendita", blnStampaConPrezzoDiVendita)
                            If strStampaSocieta = "Societa" Then
                                DirectCast(cr.ReportDefinition.ReportObjects.Item("txtNegozio"), TextObject).Text = "Società:"
                                DirectCast(cr.ReportDefinition.ReportObjects.Item("txtNegozioTitolo"), TextObject).Text = "Società:"
                            End If
                            If blnTipoPercentuale = True Then
                                DirectCast(cr.ReportDefinition.ReportObjects.Item("Text24"), TextObject).Text = "%Ric"
                            Else
                                DirectCast(cr.ReportDefinition.ReportObjects.Item("Text24"), TextObject).Text = "%Mar"
                            End If

                            ' The footer text starts as "Stampa ". A start date is added only when
                            ' DTda is set and differs from DTa, and an end date whenever DTa is
                            ' set. If nothing was added, the footer is emptied. The Date from
                            ' DateSerial is turned into text by the current culture when
                            ' concatenated.
                            Dim strDataDaData As String = "Stampa "
                            If DTda <> "" AndAlso DTda <> DTa Then strDataDaData &= " dalla data " & DateSerial(CInt(DTda.Substring(0, 4)), CInt(DTda.Substring(4, 2)), CInt(DTda.Substring(6, 2))) & " "
                            If DTa <> "" Then strDataDaData &= " fino alla data " & DateSerial(CInt(DTa.Substring(0, 4)), CInt(DTa.Substring(4, 2)), CInt(DTa.Substring(6, 2))) & " "
                            If strDataDaData = "Stampa " Then strDataDaData = ""
                            DirectCast(cr.ReportDefinition.ReportObjects.Item("txtLabelFondoPagina"), TextObject).Text = strDataDaData
                            ' In this branch settaParametri runs before the myRpt assignment, and
                            ' always with False.
                            settaParametri(cr, False)
                            myRpt = cr
                            myRpt.SummaryInfo.ReportTitle = NomeReport

                        End Using
                    End Using


                ' Sales by price band uses rptSvendite.rpt and requires at least one selected
                ' shop.
                Case "Svendite"
                    '*** VENDITE PER SCONTO*** ********************************************
                    '*** comando sql "personalizzato" ********************************
                    '*** Funzione sql personalizzata per i vari report ***************
                    '*** Se la funzione torna parametri allora deve essere aggiunta **
                    '*** alla form della stampa ed impostata nel report sottostante **
                    NomeReport = "Venduto per Fascia Prezzo"
                    If NegoziClienti.Count = 0 Then
                        frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                        frmDorvoRio.objCurrentView.UnloadObjectView()
                        Exit Sub
                    End If

                    cmdRpt = NuovoCommand(RitornaStringaSqlSvendite(strFiltri), getDefaultOpenConnection)
                    cmdRpt.CommandTimeout = Manager.CFGManager.RptTimeoutComandoSql
                    Using da As DbDataAdapter = NuovoDataAdapter(cmdRpt)
                        Using ds As New DataSet
                            da.Fill(ds, "comando")
                            Dim cr As New CrystalDecisions.CrystalReports.Engine.ReportDocument
                            cr.Load(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\rptSvendite.rpt"))
                            ' txtST is suppressed here and unsuppressed in the Articolo case. It
                            ' is then assigned again from DisabilitaStagione after the Select, and
                            ' that last assignment decides.
                            cr.ReportDefinition.ReportObjects.Item("txtST").ObjectFormat.EnableSuppress = True
                            Select Case strDettaglioFinoA
                                Case "Negozio"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxNegozio"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxNegozio"), BoxObject).LineThickness = 10
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxNegozio"), BoxObject).Top = 0
                                    cr.ReportDefinition.ReportObjects.Item("txtNegozio").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtNegozio1").ObjectFormat.EnableSuppress = False
                                    cr.ReportDefinition.Sections("TestataNegozio").SectionFormat.EnableNewPageBefore = False
                                Case "Marchio"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxMarchio"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtMarchio"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Fascia"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxFascia"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtFascia"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Reparto"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxReparto"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtReparto"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Gruppo"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxGruppo"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtGruppo"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Famiglia"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxFamiglia"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtFamiglia"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Articolo"
                                    If Not Opzioni = "" Then Opzioni = vbCrLf
                                    Opzioni = "Stampa per Articolo" & IIf(bTgColore, ", con dettaglio taglia e colore.", ".")
                                    cr.ReportDefinition.ReportObjects.Item("txtST").ObjectFormat.EnableSuppress = False
                                    'attiva stampa dettaglio colore taglia
                                    If bTgColore Then strDettaglioFinoA = "Taglia"
                            End Select

                            cr.ReportDefinition.ReportObjects.Item("txtTG").ObjectFormat.EnableSuppress = Not bTgColore
                            cr.ReportDefinition.ReportObjects.Item("txtCL").ObjectFormat.EnableSuppress = Not bTgColore
                            cr.ReportDefinition.ReportObjects.Item("txtST").ObjectFormat.EnableSuppress = Manager.CFGManager.DisabilitaStagione
                            cr.ReportDefinition.ReportObjects.Item("Stagione1").ObjectFormat.EnableSuppress = Manager.CFGManager.DisabilitaStagione
                            cr.ReportDefinition.ReportObjects.Item("Stagione2").ObjectFormat.EnableSuppress = Manager.CFGManager.DisabilitaStagione
                            cr.ReportDefinition.ReportObjects.Item("Line146").ObjectFormat.EnableSuppress = Manager.CFGManager.DisabilitaStagione
                            ' Without size/colour detail, Articolo1 gets a fixed width: 3335 when
                            ' seasons are disabled, and 2690 + 355 + 1 = 3046 otherwise.
                            If (bTgColore = False) Then
                                If (Manager.CFGManager.DisabilitaStagione) Then
                                    cr.ReportDefinition.ReportObjects.Item("Articolo1").Width = 3335
                                Else
                                    cr.ReportDefinition.ReportObjects.Item("Articolo1").Width = 2690 + 355 + 1
                                End If
                            End If
                            cr.PrintOptions.PrinterName = mstrStampanteDefault
                            cr.SetDataSource(ds)
                            cr.Subreports(0).SetDataSource(ds)
                            'carica definition subreport
                            Try
                                cr.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                            End Try
                            CrystalReportViewer1.ReportSource = cr
                            cr.SetParameterValue("Dettaglio", LCase(strDettaglioFinoA))
                            myRpt = cr
                            myRpt.SummaryInfo.ReportTitle = NomeReport
                            settaParametri(cr, False)
                        End Using
                    End Using
                ' Discounted articles requires at least one shop. Four locals go through the
                ' builder, and afterwards they decide the orientation (bMostraOrdinato), the brand
                ' header restyle (bRaggruppaSconto), the percent columns (bMostraIVA) and the
                ' tipoCosto parameter.
                Case "ArticoliScontati"
                    '*** ARTICOLI SCONTATI *************************************************
                    '*** comando sql personalizzato   **************************************
                    '*** Funzione sql personalizzata per i vari report ***************
                    '*** Se la funzione torna parametri allora deve essere aggiunta **
                    '*** alla form della stampa ed impostata nel report sottostante **
                    NomeReport = "Articoli venduti con Sconto"
                    If NegoziClienti.Count = 0 Then
                        frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                        frmDorvoRio.objCurrentView.UnloadObjectView()
                        Exit Sub
                    End If
                    Dim bRaggruppaSconto As Boolean = False
                    Dim bMostraIVA As Boolean = False
                    Dim strTipoCosto As String = "CMP"
                    Dim bMostraOrdinato As Boolean = False

                    cmdRpt = NuovoCommand(RitornaStringaSqlArticoliScontati(bRaggruppaSconto, bMostraIVA, strFiltri, strTipoCosto, bMostraOrdinato), getDefaultOpenConnection)
                    cmdRpt.CommandTimeout = Manager.CFGManager.RptTimeoutComandoSql
                    Using da As DbDataAdapter = NuovoDataAdapter(cmdRpt)
                        Using ds As New DataSet
                            da.Fill(ds, "comando")

                            Dim cr As New CrystalDecisions.CrystalReports.Engine.ReportDocument
                            ' bMostraOrdinato selects the Oriz file, and for each orientation a
                            ' Reports\Pers override is checked first. The same flag, negated, is
                            ' later passed to settaParametri.
                            If bMostraOrdinato Then
                                If System.IO.File.Exists(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\Pers\rptArticoliScontatiOriz.rpt")) Then
                                    cr.Load(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\Pers\rptArticoliScontatiOriz.rpt"))
                                Else
                                    cr.Load(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\rptArticoliScontatiOriz.rpt"))
                                End If
                            Else
                                If System.IO.File.Exists(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\Pers\rptArticoliScontati.rpt")) Then
                                    cr.Load(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\Pers\rptArticoliScontati.rpt"))
                                Else
                                    cr.Load(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\rptArticoliScontati.rpt"))
                                End If
                            End If

                            Select Case strDettaglioFinoA
                                Case "Negozio"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxNegozio"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxNegozio"), BoxObject).LineThickness = 10
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxNegozio"), BoxObject).Top = 0
                                    cr.ReportDefinition.ReportObjects.Item("txtNegozio").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtNegozio1").ObjectFormat.EnableSuppress = False
                                    cr.ReportDefinition.Sections("TestataNegozio").SectionFormat.EnableNewPageBefore = False
                                Case "Marchio"
                                    ' At Marchio depth the discount header is always restyled, but
                                    ' the brand header only when bRaggruppaSconto is False.
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxSconto"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtSconto"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                    If bRaggruppaSconto = False Then
                                        DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxMarchio"), BoxObject).FillColor = Color.White
                                        DirectCast(cr.ReportDefinition.ReportObjects.Item("txtMarchio"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                    End If
                                Case "Fascia"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxFascia"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtFascia"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Reparto"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxReparto"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtReparto"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Gruppo"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxGruppo"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtGruppo"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Famiglia"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxFamiglia"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtFamiglia"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Articolo"
                                    If Not Opzioni = "" Then Opzioni = vbCrLf
                                    Opzioni = "Stampa per Articolo" & IIf(bTgColore, ", con dettaglio taglia e colore.", ".")
                                    'attiva stampa dettaglio colore taglia
                                    If bTgColore Then strDettaglioFinoA = "Taglia"
                            End Select

                            cr.ReportDefinition.ReportObjects.Item("txtTG").ObjectFormat.EnableSuppress = Not bTgColore
                            cr.ReportDefinition.ReportObjects.Item("txtCL").ObjectFormat.EnableSuppress = Not bTgColore
                            cr.ReportDefinition.ReportObjects.Item("LineaTG").ObjectFormat.EnableSuppress = Not bTgColore
                            cr.ReportDefinition.ReportObjects.Item("LineaCL").ObjectFormat.EnableSuppress = Not bTgColore
                            ' bMostraIVA switches the percent-discount fields at every grouping
                            ' level, together with their label, as one block: True shows all
                            ' thirteen objects and False hides all thirteen.
                            If bMostraIVA Then
                                cr.ReportDefinition.ReportObjects.Item("Sconto1").ObjectFormat.EnableSuppress = False
                                cr.ReportDefinition.ReportObjects.Item("Sconto2").ObjectFormat.EnableSuppress = False
                                cr.ReportDefinition.ReportObjects.Item("ScontoArticolo1").ObjectFormat.EnableSuppress = False
                                cr.ReportDefinition.ReportObjects.Item("ScontoFamiglia1").ObjectFormat.EnableSuppress = False
                                cr.ReportDefinition.ReportObjects.Item("ScontoGruppo1").ObjectFormat.EnableSuppress = False
                                cr.ReportDefinition.ReportObjects.Item("ScontoReparto1").ObjectFormat.EnableSuppress = False
                                cr.ReportDefinition.ReportObjects.Item("ScontoFascia1").ObjectFormat.EnableSuppress = False
                                cr.ReportDefinition.ReportObjects.Item("ScontoGrpSconto1").ObjectFormat.EnableSuppress = False
                                cr.ReportDefinition.ReportObjects.Item("ScontoMarchio1").ObjectFormat.EnableSuppress = False
                                cr.ReportDefinition.ReportObjects.Item("ScontoOperatore1").ObjectFormat.EnableSuppress = False
                                cr.ReportDefinition.ReportObjects.Item("ScontoNegozio1").ObjectFormat.EnableSuppress = False
                                cr.ReportDefinition.ReportObjects.Item("ScontoStampa1").ObjectFormat.EnableSuppress = False
                                cr.ReportDefinition.ReportObjects.Item("txtLblPercentuale").ObjectFormat.EnableSuppress = False
                            Else
                                cr.ReportDefinition.ReportObjects.Item("Sconto1").ObjectFormat.EnableSuppress = True
                                cr.ReportDefinition.ReportObjects.Item("Sconto2").ObjectFormat.EnableSuppress = True
                                cr.ReportDefinition.ReportObjects.Item("ScontoArticolo1").ObjectFormat.EnableSuppress = True
                                cr.ReportDefinition.ReportObjects.Item("ScontoFamiglia1").ObjectFormat.EnableSuppress = True
                                cr.ReportDefinition.ReportObjects.Item("ScontoGruppo1").ObjectFormat.EnableSuppress = True
                                cr.ReportDefinition.ReportObjects.Item("ScontoReparto1").ObjectFormat.EnableSuppress = True
                                cr.ReportDefinition.ReportObjects.Item("ScontoFascia1").ObjectFormat.EnableSuppress = True
                                cr.ReportDefinition.ReportObjects.Item("ScontoGrpSconto1").ObjectFormat.EnableSuppress = True
                                cr.ReportDefinition.ReportObjects.Item("ScontoMarchio1").ObjectFormat.EnableSuppress = True
                                cr.ReportDefinition.ReportObjects.Item("ScontoOperatore1").ObjectFormat.EnableSuppress = True
                                cr.ReportDefinition.ReportObjects.Item("ScontoNegozio1").ObjectFormat.EnableSuppress = True
                                cr.ReportDefinition.ReportObjects.Item("ScontoStampa1").ObjectFormat.EnableSuppress = True
                                cr.ReportDefinition.ReportObjects.Item("txtLblPercentuale").ObjectFormat.EnableSuppress = True
                            End If
                            cr.ReportDefinition.ReportObjects.Item("txtST").ObjectFormat.EnableSuppress = Manager.CFGManager.DisabilitaStagione
                            cr.ReportDefinition.ReportObjects.Item("Stagione1").ObjectFormat.EnableSuppress = Manager.CFGManager.DisabilitaStagione
                            cr.ReportDefinition.ReportObjects.Item("Stagione2").ObjectFormat.EnableSuppress = Manager.CFGManager.DisabilitaStagione
                            cr.ReportDefinition.ReportObjects.Item("Line14").ObjectFormat.EnableSuppress = Manager.CFGManager.DisabilitaStagione
                            ' Without size/colour detail, DescArticolo3 is set to 3080 + 55 = 3135
                            ' when seasons are disabled, or 2765 + 55 = 2820 otherwise.
                            If bTgColore = False Then
                                If Manager.CFGManager.DisabilitaStagione Then
                                    cr.ReportDefinition.ReportObjects.Item("DescArticolo3").Width = 3080 + 55
                                Else
                                    cr.ReportDefinition.ReportObjects.Item("DescArticolo3").Width = 2765 + 55
                                End If
                            End If
                            cr.PrintOptions.PrinterName = mstrStampanteDefault
                            cr.SetDataSource(ds)
                            cr.Subreports(0).SetDataSource(ds)
                            'carica definition subreport
                            Try
                                cr.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                            End Try
                            cr.SetParameterValue("Dettaglio", LCase(strDettaglioFinoA))
                            cr.SetParameterValue("raggruppaSconto", bRaggruppaSconto)
                            cr.SetParameterValue("tipoCosto", strTipoCosto)
                            ' This footer inserts DTda and DTa as stored, without converting them
                            ' to dates, and is emptied when neither is set.
                            Dim strDataDaData As String = "Stampa "
                            If DTda <> "" Then strDataDaData &= " dalla data " & DTda & " "
                            If DTa <> "" Then strDataDaData &= " fino alla data " & DTa & " "
                            If strDataDaData = "Stampa " Then strDataDaData = ""
                            DirectCast(cr.ReportDefinition.ReportObjects.Item("txtLabelFondoPagina"), TextObject).Text = strDataDaData
                            ' settaParametri receives True for the portrait file and False for the
                            ' Oriz file. Here the viewer source is assigned last, after myRpt.
                            settaParametri(cr, Not bMostraOrdinato)
                            myRpt = cr
                            myRpt.SummaryInfo.ReportTitle = NomeReport
                            CrystalReportViewer1.ReportSource = cr
                        End Using
                    End Using


                ' Ordered-loaded-sold statistics requires at least one shop. strOrdinatoPer,
                ' strTipoCosto and bMostraIVA start with defaults, go through the builder, and
                ' then become ValorizzaPer, TipoCosto and IncludiIva.
                Case "OrdinatoCaricatoVenduto"
                    '*** STATISTICA ORDINATO-CARICATO-VENDUTO ***************************************
                    '*** comando sql personalizzato **************************************
                    '*** Funzione sql personalizzata per i vari report ***************
                    '*** Se la funzione torna parametri allora deve essere aggiunta **
                    '*** alla form della stampa ed impostata nel report sottostante **
                    NomeReport = "Statistica Ordinato-Caricato-Venduto"
                    If NegoziClienti.Count = 0 Then
                        frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                        frmDorvoRio.objCurrentView.UnloadObjectView()
                        Exit Sub
                    End If
                    Dim strOrdinatoPer As String = "disponibilita"
                    Dim strTipoCosto As String = "CMP"
                    Dim bMostraIVA As Boolean = False

                    cmdRpt = NuovoCommand(RitornaStringaSqlOrdinatoCaricatoVenduto(strFiltri, strOrdinatoPer, strTipoCosto, bMostraIVA), getDefaultOpenConnection)
                    cmdRpt.CommandTimeout = Manager.CFGManager.RptTimeoutComandoSql
                    Using da As DbDataAdapter = NuovoDataAdapter(cmdRpt)
                        Using ds As New DataSet
                            da.Fill(ds, "comando")
                            Dim cr As New CrystalDecisions.CrystalReports.Engine.ReportDocument
                            cr.Load(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\rptStatisticaOrdinatoCaricatoVenduto.rpt"))
                            ' With DisabilitaUscitaOrdine set, nine text objects have their text
                            ' emptied; they are not suppressed.
                            If Manager.CFGManager.DisabilitaUscitaOrdine Then
                                DirectCast(cr.ReportDefinition.ReportObjects.Item("Text18"), TextObject).Text = ""
                                DirectCast(cr.ReportDefinition.ReportObjects.Item("Text20"), TextObject).Text = ""
                                DirectCast(cr.ReportDefinition.ReportObjects.Item("Text21"), TextObject).Text = ""
                                DirectCast(cr.ReportDefinition.ReportObjects.Item("Text22"), TextObject).Text = ""
                                DirectCast(cr.ReportDefinition.ReportObjects.Item("Text24"), TextObject).Text = ""
                                DirectCast(cr.ReportDefinition.ReportObjects.Item("Text27"), TextObject).Text = ""
                                DirectCast(cr.ReportDefinition.ReportObjects.Item("Text28"), TextObject).Text = ""
                                DirectCast(cr.ReportDefinition.ReportObjects.Item("Text29"), TextObject).Text = ""
                                DirectCast(cr.ReportDefinition.ReportObjects.Item("Text30"), TextObject).Text = ""
                            End If
                            Select Case strDettaglioFinoA
                                Case "Negozio"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxNegozio"), BoxObject).FillColor = Color.White
                                    cr.ReportDefinition.ReportObjects.Item("txtNegozio").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtNegozio1").ObjectFormat.EnableSuppress = False
                                    cr.ReportDefinition.Sections("TestataNegozio").SectionFormat.EnableNewPageBefore = False
                                Case "Marchio"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxMarchio"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtMarchio"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Fascia"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxFascia"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtFascia"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Reparto"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxReparto"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtReparto"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Gruppo"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxGruppo"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtGruppo"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Famiglia"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxFamiglia"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtFamiglia"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Articolo"
                                    If Not Opzioni = "" Then Opzioni = vbCrLf
                                    Opzioni = "Stampa per Articolo" & IIf(bTgColore, ", con dettaglio taglia e colore.", ".")
                                    'attiva stampa dettaglio colore taglia
                                    If bTgColore Then strDettaglioFinoA = "Taglia"
                            End Select
                            cr.ReportDefinition.ReportObjects.Item("txtTG").ObjectFormat.EnableSuppress = Not bTgColore
                            cr.ReportDefinition.ReportObjects.Item("txtCL").ObjectFormat.EnableSuppress = Not bTgColore
                            cr.PrintOptions.PrinterName = mstrStampanteDefault
                            cr.SetDataSource(ds)
                            cr.Subreports(0).SetDataSource(ds)
                            'carica definition subreport
                            Try
                                cr.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                            End Try
                            CrystalReportViewer1.ReportSource = cr
                            cr.SetParameterValue("Dettaglio", LCase(strDettaglioFinoA))
                            cr.SetParameterValue("ValorizzaPer", strOrdinatoPer)
                            cr.SetParameterValue("TipoCosto", strTipoCosto)
                            ' IvaPercentuale comes from the IVA configuration value, sent
                            ' alongside the IncludiIva flag. The txtPercRic caption follows
                            ' blnTipoPercentuale, as in the other statistics.
                            cr.SetParameterValue("IvaPercentuale", Manager.CFGManager.IVA)
                            cr.SetParameterValue("IncludiIva", bMostraIVA)
                            cr.SetParameterValue("TipoPercentuale", blnTipoPercentuale)
                            If blnTipoPercentuale = True Then
                                DirectCast(cr.ReportDefinition.ReportObjects.Item("txtPercRic"), TextObject).Text = "%Ric"
                            Else
                                DirectCast(cr.ReportDefinition.ReportObjects.Item("txtPercRic"), TextObject).Text = "%Mar"
                            End If
                            myRpt = cr
                            myRpt.SummaryInfo.ReportTitle = NomeReport
                            settaParametri(cr, False)
                        End Using
                    End Using

                ' Size-group statistics: the builder receives a fifteen-slot string array. Arrays
                ' are reference types, so any slots the call fills are visible here, and each slot
                ' then becomes one report parameter.
                Case "StatisticaTaglie"
                    '*** STATISTICA PER TAGLIE ***************************************
                    '*** comando sql "personalizzato" ********************************
                    '*** Funzione sql personalizzata per i vari report ***************
                    '*** Se la funzione torna parametri allora deve essere aggiunta **
                    '*** alla form della stampa ed impostata nel report sottostante **
                    NomeReport = "Statistica Caricato-Venduto per Gruppo Taglie"
                    Dim strGruppoTaglia() As String = {"", "", "", "", "", "", "", "", "", "", "", "", "", "", ""} 'Declare a 0-based one-dimensional array of 15 strings
                    cmdRpt = NuovoCommand(RitornaStringaSqlStatisticaTaglie(strGruppoTaglia, strFiltri), getDefaultOpenConnection)
                    cmdRpt.CommandTimeout = Manager.CFGManager.RptTimeoutComandoSql
                    Using da As DbDataAdapter = NuovoDataAdapter(cmdRpt)
                        Using ds As New DataSet
                            da.Fill(ds, "comando")
                            Dim cr As New CrystalDecisions.CrystalReports.Engine.ReportDocument
                            cr.Load(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\rptStatisticaPerTaglie.rpt"))
                            cr.PrintOptions.PrinterName = mstrStampanteDefault
                            cr.SetDataSource(ds)
                            cr.Subreports(0).SetDataSource(ds)
                            'carica definition subreport
                            Try
                                cr.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                            End Try
                            CrystalReportViewer1.ReportSource = cr
                            cr.SetParameterValue("Dettaglio", LCase(strDettaglioFinoA))
                            ' i runs from 1 to the array length, and PadLeft gives two-digit
                            ' names, so slot 0 becomes taglia01 and slot 14 becomes taglia15. The
                            ' .rpt has to declare these parameter names.
                            For i As Integer = 1 To strGruppoTaglia.Length
                                cr.SetParameterValue("taglia" & i.ToString.PadLeft(2, "0"c), strGruppoTaglia(i - 1))
                            Next
                            ' The header restyling here comes after the parameters are set.
                            ' Articolo depth changes nothing.
                            Select Case strDettaglioFinoA
                                Case "Negozio"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxNegozio"), BoxObject).FillColor = Color.White
                                    cr.ReportDefinition.ReportObjects.Item("txtNegozio").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.Sections("TestataNegozio").SectionFormat.EnableNewPageBefore = False
                                Case "Marchio"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxMarchio"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtMarchio"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Reparto"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxReparto"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtReparto"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Gruppo"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxGruppo"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtGruppo"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Articolo"
                            End Select
                            myRpt = cr
                            myRpt.SummaryInfo.ReportTitle = NomeReport
                            settaParametri(cr, False)
                        End Using
                    End Using

                ' Season comparison: strFiltri carries, in order, the two parts of the second
                ' season, the discount-grouping flag and a number that selects how continuative
                ' articles are handled.
                Case "VendutoComparativa"

                    Dim descrizioneFiltri As String() = strFiltri.Split(Char.Parse(";"))
                    Dim strSt1 As String = descrizioneFiltri(0)
                    Dim strSt2 As String = descrizioneFiltri(1)
                    ' The third field is converted to Boolean implicitly. Text that cannot be
                    ' converted, or fewer than four fields, raises an exception that the outer
                    ' Catch reports.
                    Dim bRaggruppaSconto As Boolean = descrizioneFiltri(2)
                    Dim eContinuativi As frmStampaVendutoComparativa.ContinuativiStampaVendutoComparativa

                    ' 0 maps to Ignora, 1 to Includi and 2 to Escludi. Any other number matches no
                    ' Case, and eContinuativi keeps its default value. For "X;Y;True;2" the
                    ' builder gets X, Y, True and Escludi.
                    Select Case CInt(descrizioneFiltri(3))
                        Case 0
                            eContinuativi = frmStampaVendutoComparativa.ContinuativiStampaVendutoComparativa.Ignora
                        Case 1
                            eContinuativi = frmStampaVendutoComparativa.ContinuativiStampaVendutoComparativa.Includi
                        Case 2
                            eContinuativi = frmStampaVendutoComparativa.ContinuativiStampaVendutoComparativa.Escludi

                    End Select
                    '*** VENDUTO COMPARATIVA ********************************************
                    '*** comando sql personalizzato **************************************
                    '*** Funzione sql personalizzata per i vari report ***************
                    '*** Se la funzione torna parametri allora deve essere aggiunta **
                    '*** alla form della stampa ed impostata nel report sottostante **
                    NomeReport = "Venduto Comparativa tra stagioni"
                    If NegoziClienti.Count = 0 Then
                        frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                        frmDorvoRio.objCurrentView.UnloadObjectView()
                        Exit Sub
                    End If

                    ' This builder does not receive strFiltri itself, only the values parsed from
                    ' it. The shop-count check comes before it.
                    cmdRpt = NuovoCommand(RitornaStringaSqlVendutoComparativa(strSt1, strSt2, bRaggruppaSconto, eContinuativi), getDefaultOpenConnection)
                    cmdRpt.CommandTimeout = Manager.CFGManager.RptTimeoutComandoSql

                    Using da As DbDataAdapter = NuovoDataAdapter(cmdRpt)
                        Using ds As New DataSet
                            da.Fill(ds, "comando")
                            Dim cr As New CrystalDecisions.CrystalReports.Engine.ReportDocument
                            cr.Load(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\rptVendutoComparativa.rpt"))
                            Select Case strDettaglioFinoA
                                Case "Negozio"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxNegozio"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxNegozio"), BoxObject).LineThickness = 10
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxNegozio"), BoxObject).Top = 0
                                    cr.ReportDefinition.ReportObjects.Item("txtNegozio").ObjectFormat.EnableSuppress = True
                                    cr.ReportDefinition.ReportObjects.Item("txtNegozio1").ObjectFormat.EnableSuppress = False
                                    cr.ReportDefinition.Sections("TestataNegozio").SectionFormat.EnableNewPageBefore = False
                                Case "Marchio"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxMarchio"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtMarchio"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Fascia"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxFascia"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtFascia"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Reparto"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxReparto"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtReparto"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Gruppo"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxGruppo"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtGruppo"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Famiglia"
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("BoxFamiglia"), BoxObject).FillColor = Color.White
                                    DirectCast(cr.ReportDefinition.ReportObjects.Item("txtFamiglia"), TextObject).ApplyFont(New Font("Courier New", 8.25, FontStyle.Regular))
                                Case "Articolo"
                                    If Not Opzioni = "" Then Opzioni = vbCrLf
                                    Opzioni = "Stampa per Articolo" & IIf(bTgColore, ", con dettaglio taglia e colore.", ", senza dettaglio taglia e colore.")
                                    'attiva stampa dettaglio colore taglia
                                    If bTgColore Then strDettaglioFinoA = "Taglia"
                            End Select
                            cr.ReportDefinition.ReportObjects.Item("txtTG").ObjectFormat.EnableSuppress = Not bTgColore
                            cr.ReportDefinition.ReportObjects.Item("txtCL").ObjectFormat.EnableSuppress = Not bTgColore
                            cr.PrintOptions.PrinterName = mstrStampanteDefault
                            cr.SetDataSource(ds)
                            cr.Subreports(0).SetDataSource(ds)
                            'carica definition subreport
                            Try
                                cr.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                            End Try
                            CrystalReportViewer1.ReportSource = cr
                            cr.SetParameterValue("Dettaglio", LCase(strDettaglioFinoA))
                            ' Stagione1 joins Anno with the upper-cased Stagione. Stagione2 joins
                            ' the two parts taken from strFiltri in the same way.
                            cr.SetParameterValue("Stagione1", Anno & UCase(Stagione))
                            cr.SetParameterValue("Stagione2", strSt1 & UCase(strSt2))

                            If Anno <> "" And Stagione <> "" Then
                                If Not Opzioni = "" Then Opzioni = vbCrLf
                                Opzioni = "La prima stagione di riferimento è " & Anno & UCase(Stagione)
                            End If
                            If Not Opzioni = "" Then Opzioni = vbCrLf
                            If DTda Is Nothing Then
                                Opzioni = "L'analisi della prima stagione non ha la data di inizio e la data finale è " & FormattaData(DTa)
                            Else
                                Opzioni = "L'analisi della prima stagione inizia il " & FormattaData(DTda) & "e la data finale è " & FormattaData(DTa)

                            End If

                            If strSt1 <> "" And strSt2 <> "" Then
                                If Not Opzioni = "" Then Opzioni = vbCrLf
                                Opzioni = "La seconda stagione di riferimento è " & strSt1 & UCase(strSt2)
                            End If
                            If Not Opzioni = "" Then Opzioni = vbCrLf
                            If DTdaPeriodo Is Nothing Then
                                Opzioni = "L'analisi della seconda stagione non ha la data di inizio e la data finale è " & FormattaData(DTaPeriodo)

                            Else
                                Opzioni = "L'analisi della seconda stagione inizia il " & FormattaData(DTdaPeriodo) & "e la data finale è " & FormattaData(DTaPeriodo)

                            End If
                            If bRaggruppaSconto Then
                                If Not Opzioni = "" Then Opzioni = vbCrLf
                                Opzioni = "I totali scontati fanno riferimento alle fascie prezzi"
                            Else
                                If Not Opzioni = "" Then Opzioni = vbCrLf
                                Opzioni = "I totali scontati fanno riferimento a tutti gli sconti applicati"
                            End If

                            Dim strDataDaData As String = "Venduto Comparativa tra stagioni al " & DateSerial(CInt(DTa.Substring(0, 4)), CInt(DTa.Substring(4, 2)), CInt(DTa.Substring(6, 2))).ToShortDateString
                            myRpt = cr
                            myRpt.SummaryInfo.ReportTitle = NomeReport
                            settaParametri(cr, False)
                        End Using
                    End Using

                ' Article master list: no layout switches, only the common bind, verify and
                ' settaParametri sequence with False.
                Case "FiguriniArticoli"

                    '*** FIGURINI ARTICOLI ********************************************
                    '*** comando sql "personalizzato" **********
                    '*** Funzione sql personalizzata per i vari report ***************
                    '*** Se la funzione torna parametri allora deve essere aggiunta **
                    '*** alla form della stampa ed impostata nel report sottostante **
                    NomeReport = "Anagrafica Articoli"
                    cmdRpt = NuovoCommand(RitornaStringaSqlFiguriniArticoli(strFiltri), getDefaultOpenConnection)
                    cmdRpt.CommandTimeout = Manager.CFGManager.RptTimeoutComandoSql
                    Using da As DbDataAdapter = NuovoDataAdapter(cmdRpt)
                        Using ds As New DataSet
                            da.Fill(ds, "comando")
                            Dim cr As New CrystalDecisions.CrystalReports.Engine.ReportDocument
                            cr.Load(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\rptFiguriniArticoli.rpt"))
                            cr.PrintOptions.PrinterName = mstrStampanteDefault
                            cr.SetDataSource(ds)
                            cr.Subreports(0).SetDataSource(ds)
                            'carica definition subreport
                            Try
                                cr.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                            End Try
                            CrystalReportViewer1.ReportSource = cr
                            myRpt = cr
                            myRpt.SummaryInfo.ReportTitle = NomeReport
                            settaParametri(cr, False)
                        End Using
                    End Using

                ' Article sales statistics requires a selected shop. bPercorsoDaGiacenze, a String
                ' starting as "Nessuno", and bStampaOrdinato go through the builder. Afterwards
                ' the first picks the title and captions, and the second becomes stampaOrdinato.
                Case "StatisticaArticolo"

                    '*** STATISTICA VENDUTO PER ARTICOLO ********************************************
                    '*** comando sql "personalizzato" **********
                    '*** Funzione sql personalizzata per i vari report ***************
                    '*** Se la funzione torna parametri allora deve essere aggiunta **
                    '*** alla form della stampa ed impostata nel report sottostante **
                    Dim bPercorsoDaGiacenze As String = "Nessuno"
                    Dim bStampaOrdinato As Boolean = False
                    If NegoziClienti.Count = 0 Then
                        frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                        frmDorvoRio.objCurrentView.UnloadObjectView()
                        Exit Sub
                    End If
                    cmdRpt = NuovoCommand(RitornaStringaSqlStatisticaArticolo(strFiltri, bPercorsoDaGiacenze, bStampaOrdinato), getDefaultOpenConnection)
                    cmdRpt.CommandTimeout = Manager.CFGManager.RptTimeoutComandoSql
                    Select Case bPercorsoDaGiacenze.ToUpper
                        Case "NEGOZIO"
                            NomeReport = "Situazione Venduto per Negozio"
                        Case "SOCIETA"
                            NomeReport = "Situazione Venduto per Società"
                        Case Else
                            NomeReport = "Situazione Venduto generale"
                    End Select
                    Using da As DbDataAdapter = NuovoDataAdapter(cmdRpt)
                        Using ds As New DataSet
                            da.Fill(ds, "comando")
                            Dim cr As New CrystalDecisions.CrystalReports.Engine.ReportDocument
                            cr.Load(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Reports\rptStatisticaArticolo.rpt"))
                            cr.PrintOptions.PrinterName = mstrStampanteDefault
                            cr.SetDataSource(ds)
                            cr.Subreports(0).SetDataSource(ds)
                            'carica definition subreport
                            Try
                                cr.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                            End Try
                            CrystalReportViewer1.ReportSource = cr
                            If bnlStampaStagionale Then
                                Dim cplt As String = "Situazione articoli per la STAGIONE " & Anno & Stagione & " dal " & DateSerial(CInt(DTda.Substring(0, 4)), CInt(DTda.Substring(4, 2)), CInt(DTda.Substring(6, 2))).ToShortDateString & " al " & DateSerial(CInt(DTa.Substring(0, 4)), CInt(DTa.Substring(4, 2)), CInt(DTa.Substring(6, 2))).ToShortDateString
                            Else
                                Dim cplt As String = "Situazione articoli al " & DateSerial(CInt(DTa.Substring(0, 4)), CInt(DTa.Substring(4, 2)), CInt(DTa.Substring(6, 2))).ToShortDateString
                            End If
                            cr.SetParameterValue("stampaOrdinato", bStampaOrdinato)
                            ' This comparison does not upper-case bPercorsoDaGiacenze, unlike the
                            ' title choice above, so only the exact text "Societa" relabels the
                            ' shop captions.
                            If bPercorsoDaGiacenze = "Societa" Then
                                DirectCast(cr.ReportDefinition.ReportObjects.Item("txtNegozio"), TextObject).Text = "Società:"
                                DirectCast(cr.ReportDefinition.ReportObjects.Item("txtNegozioTitolo"), TextObject).Text = "Società:"
                            End If
                            myRpt = cr
                            myRpt.SummaryInfo.ReportTitle = NomeReport
                            settaParametri(cr, True)
                        End Using
                    End Using

            End Select

            ' Temporary tables are cleared only after a branch completes without error, and any
            ' failure here is ignored because the report is already assigned by then. Exit Sub
            ' paths and exceptions from the branches skip this call.
            Try
                cancellaTabelleTmp()
            Catch ex As Exception

            End Try

        Catch ex As Exception
            ' Any exception from the query, the file load, an object lookup or a parameter
            ' assignment ends here. It is logged with the exception object, and its message is
            ' shown to the user.
            MyLog.SystemError("viewReport", "Errore nella visualizzazione del report", ex)
            frmMsgBox.MostraMessaggio("Errore nella visualizzazione del report: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            ' Finally runs on every path, including Exit Sub after the shop checks, so cursors are
            ' reset and visibility is restored even when no report was loaded.
            Windows.Forms.Application.DoEvents()
            Cursor = Cursors.Default
            ' With precaricamento True the viewer stays hidden after loading, so a report can be
            ' built without being displayed; otherwise it is shown.
            If precaricamento Then
                CrystalReportViewer1.Visible = False
            Else
                CrystalReportViewer1.Visible = True
            End If
            CrystalReportViewer1.Cursor = Cursors.Default
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try

    End Sub

#End Region

End Class
