' Shows Crystal Reports documents in one viewer form: packing lists, orders, ordered-versus-loaded
' and loaded-versus-sold comparisons, receipts, stock and sales statistics. A caller stores the
' report kind, the store list, the date bounds and the extra filters through avvia. The form's
' Shown handler then runs caricaReport, which picks a branch by the kind string. Each branch
' builds SQL, either as fixed text or through one of the RitornaStringaSql functions that read the
' same fields, fills a DataSet table named comando, binds it to a CrystalHelper wrapping a report
' object, and hides or shows report sections to suit the requested detail level. A date bound
' counts as unset while it equals the default Date, and the SQL builders and the code that adds
' parameters test this the same way, so every placeholder in the text gets a parameter.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Imports DorvoRio.fendalia.common
Imports CrystalDecisions.Shared
Imports CrystalLibrary

''' <summary>
''' Form hosting CrystalReportViewer1. All report selection and query building happen in
''' caricaReport, which reads the fields below; avvia sets them before the form is displayed.
''' </summary>
Public Class frmStampa

    ''' <summary>
    ''' Report kind string, matched against the Case labels in caricaReport. Some SQL builders test
    ''' it again to choose between per-article output and per-size-and-colour output. A value that
    ''' matches no label loads nothing.
    ''' </summary>
    Public tipo As String
    ''' <summary>
    ''' Store IDs used to build the OR list of IDNegozio equality tests. Every branch that filters
    ''' by store shows a message and closes the form when the list is empty.
    ''' </summary>
    Public Negozi As List(Of String)
    Private DTda As DateTime
    Private DTa As DateTime
    Private vendutoDa As Integer
    ''' <summary>
    ''' Sort key for STATTHEBESTOF: disponibilita, venduto or pvenduto. An empty string adds no
    ''' ORDER BY.
    ''' </summary>
    Private campoOrdine As String
    ''' <summary>
    ''' Appends DESC to the STATTHEBESTOF ordering, and only when campoOrdine is set.
    ''' </summary>
    Private bDecrescente As Boolean
    ''' <summary>
    ''' For STATTHEBESTOF, selects and groups by Articolo.Colore and Articolo.Taglia instead of
    ''' returning '-' placeholders. Each article then splits into one row per colour and size.
    ''' </summary>
    Private bTgColore As Boolean

    Private myReport As New ReportDocument

    ''' <summary>
    ''' Command shared by the PL, Ordini, OrdiniPL, PLVenduto and Scontrini branches. Each of them
    ''' assigns a new command to it before use.
    ''' </summary>
    Private cmdRptPLSP As Data.Common.DbCommand
    Private cmdRptPLDT As Data.Common.DbCommand
    ''' <summary>
    ''' Command for the fixed-text GZ, SCONTRINI, ORDCARSP and ORDCARDT queries. None of them takes
    ''' parameters, store filters or dates.
    ''' </summary>
    Private cmdRptGiacenze As Data.Common.DbCommand
    ''' <summary>
    ''' Command for STATVENDSP, STATVENDDT and STATTHEBESTOF; only STATTHEBESTOF adds parameters to
    ''' it.
    ''' </summary>
    Private cmdRptStatisticheVenduto As Data.Common.DbCommand
    ''' <summary>
    ''' Command for STATVENDPERIODO, whose date range comes from tblAppoggioFiltri rather than from
    ''' DTda and DTa.
    ''' </summary>
    Private cmdRptStatisticheVendutoPeriodo As Data.Common.DbCommand
    ''' <summary>
    ''' Extra filters as a semicolon-separated string. Each SQL builder reads its fields by
    ''' position, and an empty string skips all of them.
    ''' </summary>
    Private strFiltri As String

    ''' <summary>
    ''' Stores the requested report settings and displays the form; frmStampa_Shown later builds the
    ''' report by calling caricaReport(False), which reads every field assigned here. Omitted dates
    ''' stay at the default Date and so count as unset. An omitted Negozi stays Nothing, and reading
    ''' its Count in a store-filtered branch raises an exception that the outer Catch of
    ''' caricaReport reports as an error message.
    ''' </summary>
    Public Sub avvia(ByVal tipo As String, Optional ByVal Negozi As List(Of String) = Nothing, Optional ByVal DTda As DateTime = Nothing, Optional ByVal DTa As DateTime = Nothing, Optional ByVal strAltriFiltri As String = "", Optional ByVal vendutoDa As Integer = 0, Optional ByVal campoOrdine As String = "", Optional ByVal bOrdDecrescente As Boolean = False, Optional ByVal bTgColore As Boolean = False)
        Me.Visible = True
        Me.tipo = tipo
        Me.Negozi = Negozi
        Me.vendutoDa = vendutoDa
        Me.campoOrdine = campoOrdine
        Me.DTa = DTa
        Me.DTda = DTda
        Me.bDecrescente = bOrdDecrescente
        Me.bTgColore = bTgColore
        ' The extra filters keep the caller's format; only the RitornaStringaSql functions parse
        ' them.
        strFiltri = strAltriFiltri

        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

        ' Shown is raised on the form's first display, and that handler loads the report; the
        ' Visible assignment at the start has already made the form visible.
        Me.Show()
    End Sub

    ''' <summary>
    ''' Runs caricaReport once with the form hidden and the kind set to PLSP, then clears the
    ''' viewer. PLSP matches none of the Case labels in caricaReport. That call therefore performs
    ''' only the cursor, DoEvents and viewer-visibility steps and sets TopMost; because
    ''' precaricamento is True, the viewer stays hidden.
    ''' </summary>
    Public Sub precaricamento()
        Me.Visible = False

        tipo = "PLSP"
        caricaReport(True)

        ' Detaching the report source and refreshing leaves the viewer empty, so nothing from this
        ' pass shows when the form later displays a real report.
        CrystalReportViewer1.ReportSource = Nothing
        CrystalReportViewer1.RefreshReport()

    End Sub
    ''' <summary>
    ''' Builds and displays the report for the current tipo. The wait cursor and the hidden viewer
    ''' are set up first. The Try covers query building, filling and report configuration; the
    ''' Finally restores the cursors and sets viewer visibility even when a branch leaves through
    ''' Exit Sub. The precaricamento flag only decides whether the viewer ends hidden (True) or
    ''' visible (False).
    ''' </summary>
    Private Sub caricaReport(ByVal precaricamento As Boolean)
        Dim DataInizio As Date
        ' DataInizio holds the default Date. Every branch compares DTda and DTa against it to
        ' decide whether a bound was supplied.
        DataInizio = Nothing
        Me.Cursor = Cursors.WaitCursor
        CrystalReportViewer1.Cursor = Windows.Forms.Cursors.WaitCursor
        ' The viewer stays hidden while the query runs; the Finally block makes it visible again
        ' unless precaricamento is set.
        CrystalReportViewer1.Visible = False
        ' DoEvents lets the form repaint with the wait cursor and the hidden viewer before the
        ' blocking query starts.
        Application.DoEvents()
        Try
            Select Case tipo
                ' Packing-list report at three detail levels. PLViaggio shows trip rows only,
                ' PLArticolo adds article headers and rows, and PLTaglia also shows size rows.
                Case "PLViaggio", "PLArticolo", "PLTaglia"

                    ' When no store is selected, RitornaStringaSqlPL shows a message, closes the
                    ' form and returns an empty string, so the branch stops here. The Finally
                    ' block still runs.
                    Dim strSqlRpt As String = RitornaStringaSqlPL(strFiltri)
                    If strSqlRpt = "" Then Exit Sub
                    cmdRptPLSP = MyCastDB.NuovoCommand(strSqlRpt, SQLDatabase.getDefaultOpenConnection)
                    ' Adds @DaData only when DTda is set, matching the test in RitornaStringaSqlPL
                    ' that writes Movimento.Data>=@DaData into the WHERE clause. The two tests
                    ' must stay identical, or the query would reference a missing parameter or
                    ' carry an extra one.
                    If DTda <> DataInizio Then
                        cmdRptPLSP.Parameters.Add(MyCastDB.NuovoParametro("@DaData", MyCastDB.tipiDati.Data, 50))
                        ' The value is the current-culture short date text, so any time part of
                        ' DTda is dropped before the database compares it.
                        cmdRptPLSP.Parameters.Item("@DaData").Value = DTda.ToShortDateString
                    End If

                    ' Same pairing for the inclusive upper bound Movimento.Data<=@AData.
                    If DTa <> DataInizio Then
                        cmdRptPLSP.Parameters.Add(MyCastDB.NuovoParametro("@AData", MyCastDB.tipiDati.Data, 50))
                        cmdRptPLSP.Parameters.Item("@AData").Value = DTa.ToShortDateString
                    End If

                    ' The adapter and the DataSet live only inside these Using blocks; the report
                    ' is bound to the viewer before End Using.
                    Using Da As Data.Common.DbDataAdapter = MyCastDB.NuovoDataAdapter(cmdRptPLSP)
                        Using ds As New DataSet
                            ' The result goes into a table named comando, and the whole DataSet is
                            ' then handed to CrystalHelper as its data source.
                            Da.Fill(ds, "comando")
                            ' Every branch follows the same order: create the helper on a report
                            ' object, assign DataSource, call Open, and only then read
                            ' ReportSource.
                            Dim crHelper As New CrystalLibrary.CrystalHelper(rptPakingListApp)
                            crHelper.DataSource = ds
                            crHelper.Open()
                            Try
                                ' A VerifyDatabase failure is shown to the user but does not stop
                                ' the branch. The sections are still configured and the report is
                                ' still bound to the viewer.
                                crHelper.ReportSource.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                            End Try

                            ' These two objects are first made visible through the
                            ' DettaglioArticolo section. The Select below sets every remaining
                            ' flag, and PLArticolo hides these same two again through the
                            ' report-wide ReportObjects collection. Between them, the two steps
                            ' set the same flags in all three cases, so the layout does not depend
                            ' on settings left by an earlier call.
                            crHelper.ReportSource.ReportDefinition.Sections("DettaglioArticolo").ReportObjects("Box2").ObjectFormat.EnableSuppress = False
                            crHelper.ReportSource.ReportDefinition.Sections("DettaglioArticolo").ReportObjects("lblTotaleArticolo").ObjectFormat.EnableSuppress = False
                            Select Case tipo
                                ' Trip-only layout. The three detail sections other than
                                ' DettaglioViaggio are suppressed, and the trip footer, document
                                ' footer and trip date are shown. The trip total label and the
                                ' five separator lines are hidden.
                                Case "PLViaggio"
                                    crHelper.ReportSource.ReportDefinition.Sections("TestataViaggio").SectionFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.Sections("DettaglioTaglia").SectionFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.Sections("DettaglioArticolo").SectionFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.Sections("DettaglioViaggio").SectionFormat.EnableSuppress = False

                                    crHelper.ReportSource.ReportDefinition.ReportObjects("txtViaggioFooter").ObjectFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("Box2").ObjectFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("txtDocumentoFooter").ObjectFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("lblTotaleViaggio").ObjectFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("txtDataViaggio").ObjectFormat.EnableSuppress = False

                                    crHelper.ReportSource.ReportDefinition.ReportObjects("Line5").ObjectFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("Line2").ObjectFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("Line1").ObjectFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("Line6").ObjectFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("Line7").ObjectFormat.EnableSuppress = True

                                ' Article layout. The trip header, article and trip sections are
                                ' visible and the size section is hidden. The article totals box
                                ' and label, the trip and document footers and the trip date are
                                ' hidden; the trip total label and the separator lines appear.
                                Case "PLArticolo"
                                    crHelper.ReportSource.ReportDefinition.Sections("TestataViaggio").SectionFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.Sections("DettaglioTaglia").SectionFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.Sections("DettaglioArticolo").SectionFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.Sections("DettaglioViaggio").SectionFormat.EnableSuppress = False

                                    crHelper.ReportSource.ReportDefinition.ReportObjects("txtViaggioFooter").ObjectFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("Box2").ObjectFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("lblTotaleArticolo").ObjectFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("txtDocumentoFooter").ObjectFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("lblTotaleViaggio").ObjectFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("txtDataViaggio").ObjectFormat.EnableSuppress = True

                                    crHelper.ReportSource.ReportDefinition.ReportObjects("Line5").ObjectFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("Line2").ObjectFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("Line1").ObjectFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("Line6").ObjectFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("Line7").ObjectFormat.EnableSuppress = False

                                ' Size layout, with all four sections visible. It differs from
                                ' PLArticolo by showing Box2 and lblTotaleArticolo.
                                Case "PLTaglia"
                                    crHelper.ReportSource.ReportDefinition.Sections("TestataViaggio").SectionFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.Sections("DettaglioTaglia").SectionFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.Sections("DettaglioArticolo").SectionFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.Sections("DettaglioViaggio").SectionFormat.EnableSuppress = False

                                    crHelper.ReportSource.ReportDefinition.ReportObjects("txtViaggioFooter").ObjectFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("Box2").ObjectFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("lblTotaleArticolo").ObjectFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("txtDocumentoFooter").ObjectFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("lblTotaleViaggio").ObjectFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("txtDataViaggio").ObjectFormat.EnableSuppress = True

                                    crHelper.ReportSource.ReportDefinition.ReportObjects("Line5").ObjectFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("Line2").ObjectFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("Line1").ObjectFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("Line6").ObjectFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("Line7").ObjectFormat.EnableSuppress = False
                            End Select

                            CrystalReportViewer1.ReportSource = crHelper.ReportSource
                        End Using
                    End Using

                ' Order report at three detail levels that mirror the packing-list layouts, using
                ' rptOrdiniApp. RitornaStringaSqlOrdini writes no date placeholders, so no date
                ' parameters are added.
                Case "OrdiniNumero", "OrdiniArticolo", "OrdiniTaglia"

                    Dim strSqlRpt As String = RitornaStringaSqlOrdini(strFiltri)
                    ' An empty string means no store was selected; the form has already been
                    ' closed by the builder.
                    If strSqlRpt = "" Then Exit Sub
                    cmdRptPLSP = MyCastDB.NuovoCommand(strSqlRpt, SQLDatabase.getDefaultOpenConnection)
                    Using Da As Data.Common.DbDataAdapter = MyCastDB.NuovoDataAdapter(cmdRptPLSP)
                        Using ds As New DataSet
                            Da.Fill(ds, "comando")
                            Dim crHelper As New CrystalLibrary.CrystalHelper(rptOrdiniApp)
                            crHelper.DataSource = ds
                            crHelper.Open()
                            Try
                                crHelper.ReportSource.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                            End Try

                            ' As in the packing-list branch, these two objects are first made
                            ' visible at section level, and OrdiniArticolo hides them again below.
                            crHelper.ReportSource.ReportDefinition.Sections("DettaglioArticolo").ReportObjects("Box2").ObjectFormat.EnableSuppress = False
                            crHelper.ReportSource.ReportDefinition.Sections("DettaglioArticolo").ReportObjects("lblTotaleArticolo").ObjectFormat.EnableSuppress = False
                            Select Case tipo
                                ' Order-number layout with the same flag choices as PLViaggio;
                                ' Box2 is also set explicitly here.
                                Case "OrdiniNumero"

                                    crHelper.ReportSource.ReportDefinition.Sections("TestataViaggio").SectionFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.Sections("DettaglioTaglia").SectionFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.Sections("DettaglioArticolo").SectionFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("Box2").ObjectFormat.EnableSuppress = False

                                    crHelper.ReportSource.ReportDefinition.Sections("DettaglioViaggio").SectionFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("txtViaggioFooter").ObjectFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("txtDocumentoFooter").ObjectFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("lblTotaleViaggio").ObjectFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("txtDataViaggio").ObjectFormat.EnableSuppress = False

                                    crHelper.ReportSource.ReportDefinition.ReportObjects("Line5").ObjectFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("Line2").ObjectFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("Line1").ObjectFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("Line6").ObjectFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("Line7").ObjectFormat.EnableSuppress = True
                                ' Article layout, with the same flag values as PLArticolo.
                                Case "OrdiniArticolo"
                                    crHelper.ReportSource.ReportDefinition.Sections("TestataViaggio").SectionFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.Sections("DettaglioTaglia").SectionFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.Sections("DettaglioArticolo").SectionFormat.EnableSuppress = False

                                    crHelper.ReportSource.ReportDefinition.ReportObjects("Box2").ObjectFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("lblTotaleArticolo").ObjectFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.Sections("DettaglioViaggio").SectionFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("txtViaggioFooter").ObjectFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("txtDocumentoFooter").ObjectFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("lblTotaleViaggio").ObjectFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("txtDataViaggio").ObjectFormat.EnableSuppress = True

                                    crHelper.ReportSource.ReportDefinition.ReportObjects("Line5").ObjectFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("Line2").ObjectFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("Line1").ObjectFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("Line6").ObjectFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("Line7").ObjectFormat.EnableSuppress = False
                                ' Size layout, with the same flag values as PLTaglia.
                                Case "OrdiniTaglia"
                                    crHelper.ReportSource.ReportDefinition.Sections("TestataViaggio").SectionFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.Sections("DettaglioTaglia").SectionFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.Sections("DettaglioArticolo").SectionFormat.EnableSuppress = False

                                    crHelper.ReportSource.ReportDefinition.ReportObjects("Box2").ObjectFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("lblTotaleArticolo").ObjectFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.Sections("DettaglioViaggio").SectionFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("txtViaggioFooter").ObjectFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("txtDocumentoFooter").ObjectFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("lblTotaleViaggio").ObjectFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("txtDataViaggio").ObjectFormat.EnableSuppress = True

                                    crHelper.ReportSource.ReportDefinition.ReportObjects("Line5").ObjectFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("Line2").ObjectFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("Line1").ObjectFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("Line6").ObjectFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.ReportObjects("Line7").ObjectFormat.EnableSuppress = False
                            End Select

                            CrystalReportViewer1.ReportSource = crHelper.ReportSource
                        End Using
                    End Using

                ' Ordered-versus-loaded comparison on rptCaricatoOrdinato1. For the Fascia and
                ' Articolo kinds, the SQL from RitornaStringaSqlOrdinatoCaricato already returns
                ' '-' for size and colour; here the matching group sections are hidden or shown.
                Case "OrdiniPLFascia", "OrdiniPLArticolo", "OrdiniPLTaglia"

                    Dim strSqlRpt As String = RitornaStringaSqlOrdinatoCaricato(strFiltri)
                    If strSqlRpt = "" Then Exit Sub
                    cmdRptPLSP = MyCastDB.NuovoCommand(strSqlRpt, SQLDatabase.getDefaultOpenConnection)
                    Using Da As Data.Common.DbDataAdapter = MyCastDB.NuovoDataAdapter(cmdRptPLSP)
                        Using ds As New DataSet
                            Da.Fill(ds, "comando")
                            Dim crHelper As New CrystalLibrary.CrystalHelper(rptCaricatoOrdinato1)
                            crHelper.DataSource = ds
                            crHelper.Open()
                            Try
                                crHelper.ReportSource.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                            End Try

                            Select Case tipo
                                ' Band-only layout: the article group header, the footer and the
                                ' size/colour section are all hidden.
                                Case "OrdiniPLFascia"
                                    crHelper.ReportSource.ReportDefinition.Sections("TestataGruppoArticolo").SectionFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.Sections("PiedeGruppoArticolo").SectionFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.Sections("TagliaColore").SectionFormat.EnableSuppress = True
                                ' Article layout: the article group header and footer are shown,
                                ' and the size/colour rows are hidden.
                                Case "OrdiniPLArticolo"
                                    crHelper.ReportSource.ReportDefinition.Sections("TestataGruppoArticolo").SectionFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.Sections("PiedeGruppoArticolo").SectionFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.Sections("TagliaColore").SectionFormat.EnableSuppress = True
                                ' Size layout: all three sections are shown.
                                Case "OrdiniPLTaglia"
                                    crHelper.ReportSource.ReportDefinition.Sections("TestataGruppoArticolo").SectionFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.Sections("PiedeGruppoArticolo").SectionFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.Sections("TagliaColore").SectionFormat.EnableSuppress = False
                            End Select

                            CrystalReportViewer1.ReportSource = crHelper.ReportSource
                        End Using
                    End Using

                ' Loaded-versus-sold comparison on rptCaricatoVenduto1, using only the upper date.
                ' When DTa is set, the same value is bound to @ADataOrd (order dates) and to
                ' @ADataPL (movement dates), matching the test in RitornaStringaSqlCaricatoVenduto
                ' that inserts both placeholders. DTda has no effect in this branch.
                Case "PLVendutoFascia", "PLVendutoArticolo", "PLVendutoTaglia"

                    Dim strSqlRpt As String = RitornaStringaSqlCaricatoVenduto(strFiltri)
                    If strSqlRpt = "" Then Exit Sub
                    cmdRptPLSP = MyCastDB.NuovoCommand(strSqlRpt, SQLDatabase.getDefaultOpenConnection)
                    If DTa <> DataInizio Then
                        cmdRptPLSP.Parameters.Add(MyCastDB.NuovoParametro("@ADataOrd", MyCastDB.tipiDati.Data, 50))
                        cmdRptPLSP.Parameters.Item("@ADataOrd").Value = DTa.ToShortDateString
                        cmdRptPLSP.Parameters.Add(MyCastDB.NuovoParametro("@ADataPL", MyCastDB.tipiDati.Data, 50))
                        cmdRptPLSP.Parameters.Item("@ADataPL").Value = DTa.ToShortDateString
                    End If

                    Using Da As Data.Common.DbDataAdapter = MyCastDB.NuovoDataAdapter(cmdRptPLSP)
                        Using ds As New DataSet
                            Da.Fill(ds, "comando")
                            Dim crHelper As New CrystalLibrary.CrystalHelper(rptCaricatoVenduto1)
                            crHelper.DataSource = ds
                            crHelper.Open()
                            Try
                                crHelper.ReportSource.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                            End Try

                            ' The section toggles follow the OrdiniPL pattern: Fascia hides all
                            ' three sections, Articolo hides only TagliaColore, and Taglia shows
                            ' all three.
                            Select Case tipo
                                Case "PLVendutoFascia"
                                    crHelper.ReportSource.ReportDefinition.Sections("TestataGruppoArticolo").SectionFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.Sections("PiedeGruppoArticolo").SectionFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.Sections("TagliaColore").SectionFormat.EnableSuppress = True
                                Case "PLVendutoArticolo"
                                    crHelper.ReportSource.ReportDefinition.Sections("TestataGruppoArticolo").SectionFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.Sections("PiedeGruppoArticolo").SectionFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.Sections("TagliaColore").SectionFormat.EnableSuppress = True
                                Case "PLVendutoTaglia"
                                    crHelper.ReportSource.ReportDefinition.Sections("TestataGruppoArticolo").SectionFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.Sections("PiedeGruppoArticolo").SectionFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.Sections("TagliaColore").SectionFormat.EnableSuppress = False
                            End Select

                            CrystalReportViewer1.ReportSource = crHelper.ReportSource
                        End Using
                    End Using

                ' Receipt-line report on rptScontrini1, built from RitornaStringaSqlVenduto, which
                ' returns one row per sale movement between the optional dates.
                Case "ScontriniData", "ScontriniID", "ScontriniRiga"

                    Dim strSqlRpt As String = RitornaStringaSqlVenduto(strFiltri)
                    If strSqlRpt = "" Then Exit Sub
                    cmdRptPLSP = MyCastDB.NuovoCommand(strSqlRpt, SQLDatabase.getDefaultOpenConnection)
                    ' @AData and @DAData are added under the same DTa and DTda tests that
                    ' RitornaStringaSqlVenduto uses to insert Movimento.Data<=@AData and
                    ' Movimento.Data>=@DAData. The names must match that text.
                    If DTa <> DataInizio Then
                        cmdRptPLSP.Parameters.Add(MyCastDB.NuovoParametro("@AData", MyCastDB.tipiDati.Data, 50))
                        cmdRptPLSP.Parameters.Item("@AData").Value = DTa.ToShortDateString
                    End If

                    If DTda <> DataInizio Then
                        cmdRptPLSP.Parameters.Add(MyCastDB.NuovoParametro("@DAData", MyCastDB.tipiDati.Data, 50))
                        cmdRptPLSP.Parameters.Item("@DAData").Value = DTda.ToShortDateString
                    End If

                    Using Da As Data.Common.DbDataAdapter = MyCastDB.NuovoDataAdapter(cmdRptPLSP)
                        Using ds As New DataSet
                            Da.Fill(ds, "comando")
                            Dim crHelper As New CrystalLibrary.CrystalHelper(rptScontrini1)
                            crHelper.DataSource = ds
                            crHelper.Open()
                            Try
                                crHelper.ReportSource.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                            End Try

                            Select Case tipo
                                ' Date layout: only DettaglioData is shown. ScontriniID adds the
                                ' receipt section. ScontriniRiga adds the size section as well
                                ' while keeping DettaglioArticolo hidden.
                                Case "ScontriniData"
                                    crHelper.ReportSource.ReportDefinition.Sections("DettaglioTaglia").SectionFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.Sections("DettaglioArticolo").SectionFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.Sections("DettaglioScontrino").SectionFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.Sections("DettaglioData").SectionFormat.EnableSuppress = False
                                Case "ScontriniID"
                                    crHelper.ReportSource.ReportDefinition.Sections("DettaglioTaglia").SectionFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.Sections("DettaglioArticolo").SectionFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.Sections("DettaglioScontrino").SectionFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.Sections("DettaglioData").SectionFormat.EnableSuppress = False
                                Case "ScontriniRiga"
                                    crHelper.ReportSource.ReportDefinition.Sections("DettaglioTaglia").SectionFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.Sections("DettaglioArticolo").SectionFormat.EnableSuppress = True
                                    crHelper.ReportSource.ReportDefinition.Sections("DettaglioScontrino").SectionFormat.EnableSuppress = False
                                    crHelper.ReportSource.ReportDefinition.Sections("DettaglioData").SectionFormat.EnableSuppress = False
                            End Select

                            CrystalReportViewer1.ReportSource = crHelper.ReportSource
                        End Using
                    End Using

                ' Stock summary with no store, date or extra filter: one row per store, brand,
                ' group, department and article. Carico adds five load columns and Giacenza sums
                ' GiacenzaTotale. Scarico negates the two receipt unload columns: values -3 and -2
                ' become 5. The LEFT OUTER JOINs keep articles whose brand, group or department
                ' code has no lookup row.
                Case "GZ"

                    cmdRptGiacenze = MyCastDB.NuovoCommand("SELECT Negozio.IDNegozio + ' ' + Negozio.Descrizione AS IDNegozio, " & _
                                                            "Articolo.Marchio + ' ' + tblMarchio.Descrizione AS Marchio, " & _
                                                            "Articolo.Gruppo +' ' + tblGruppo.Descrizione AS Gruppo, " & _
                                                            "Articolo.Reparto + ' ' + tblReparto.Descrizione AS Reparto, " & _
                                                            "Articolo.Descrizione AS DescArticolo, " & _
                                                            "Articolo.Articolo + ' ' + Articolo.Descrizione AS Articolo, " & _
                                                            "SUM(Giacenza.PackingList + Giacenza.CaricoScontriniServer + " & _
                                                            "Giacenza.CaricoBolleClient + Giacenza.CaricoScontriniClient + " & _
                                                            "Giacenza.CaricoRettifica) AS Carico, SUM((Giacenza.ScaricoScontriniClient " & _
                                                            "+ Giacenza.ScaricoScontriniServer) * - 1) AS [Scarico (Scontrini)], " & _
                                                            "SUM(Giacenza.GiacenzaTotale) AS Giacenza " & _
                                                            "FROM Negozio INNER JOIN " & _
                                                            "Giacenza ON Negozio.IDNegozio = Giacenza.IDNegozio INNER JOIN " & _
                                                            "Articolo ON Giacenza.IDArticolo = Articolo.IDArticolo LEFT OUTER JOIN " & _
                                                            "tblMarchio ON Articolo.Marchio = tblMarchio.Codice LEFT OUTER JOIN " & _
                                                            "tblGruppo ON Articolo.Gruppo = tblGruppo.Codice LEFT OUTER JOIN " & _
                                                            "tblReparto ON Articolo.Reparto = tblReparto.Codice " & _
                                                            "GROUP BY Negozio.IDNegozio + ' ' + Negozio.Descrizione, " & _
                                                            "Articolo.Marchio + ' ' + tblMarchio.Descrizione, " & _
                                                            "Articolo.Gruppo + ' ' + tblGruppo.Descrizione, " & _
                                                            "Articolo.Reparto + ' ' + tblReparto.Descrizione, " & _
                                                            "Articolo.Descrizione, " & _
                                                            "Articolo.Articolo + ' ' + Articolo.Descrizione", SQLDatabase.getDefaultOpenConnection)

                    Using Da As Data.Common.DbDataAdapter = MyCastDB.NuovoDataAdapter(cmdRptGiacenze)
                        Using ds As New DataSet
                            Da.Fill(ds, "comando")
                            Dim crHelper As New CrystalLibrary.CrystalHelper(rptGiacenza1)
                            crHelper.DataSource = ds
                            crHelper.Open()
                            Try
                                crHelper.ReportSource.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                            End Try

                            CrystalReportViewer1.ReportSource = crHelper.ReportSource
                        End Using
                    End Using

                ' Per-receipt totals over all stores and dates, on the same rptScontrini1 as the
                ' Scontrini kinds, with no section flags set here. Quantity, price times quantity
                ' and cost times quantity are multiplied by -1, so a movement of quantity -2 at
                ' price 10 gives Qta 2 and QtaXPrezzo 20.
                Case "SCONTRINI"

                    cmdRptGiacenze = MyCastDB.NuovoCommand("SELECT ScontrinoT.IDNegozio, Negozio.Descrizione, ScontrinoT.NumeroCassa, " & _
                                                            "ScontrinoT.Data, ScontrinoT.IDScontrinoTServer, " & _
                                                            "SUM(Movimento.Quantita * - 1) AS Qta, " & _
                                                            "SUM(Movimento.Prezzo * Movimento.Quantita * - 1) " & _
                                                            "AS QtaXPrezzo, SUM(Movimento.Costo * Movimento.Quantita * - 1) AS " & _
                                                            "QtaXCosto FROM ( ( ScontrinoT INNER JOIN  Movimento ON " & _
                                                            "ScontrinoT.IDScontrinoTServer = Movimento.CodiceDocumento ) LEFT OUTER " & _
                                                            "JOIN Negozio ON Movimento.IDNegozio = Negozio.IDNegozio ) WHERE ( " & _
                                                            "Movimento.TipoDocumento = 'Scontrino' ) GROUP BY ScontrinoT.IDNegozio, " & _
                                                            "ScontrinoT.NumeroCassa, ScontrinoT.Data, ScontrinoT.IDScontrinoTServer, " & _
                                                            "Negozio.Descrizione", SQLDatabase.getDefaultOpenConnection)

                    Using Da As Data.Common.DbDataAdapter = MyCastDB.NuovoDataAdapter(cmdRptGiacenze)
                        Using ds As New DataSet
                            Da.Fill(ds, "comando")
                            Dim crHelper As New CrystalLibrary.CrystalHelper(rptScontrini1)
                            crHelper.DataSource = ds
                            crHelper.Open()
                            Try
                                crHelper.ReportSource.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                            End Try

                            CrystalReportViewer1.ReportSource = crHelper.ReportSource
                        End Using
                    End Using

                ' Ordered and packing-list totals per store and article, summed from Giacenza with
                ' no filter, with Sesso added to the grouping. It uses rptCaricatoOrdinato1 like
                ' the OrdiniPL kinds but sets no section flags.
                Case "ORDCARSP"

                    cmdRptGiacenze = MyCastDB.NuovoCommand("SELECT Negozio.IDNegozio + ' ' + Negozio.Descrizione AS IDNegozio, " & _
                                                                "Articolo.Marchio + ' ' + tblMarchio.Descrizione AS Marchio, " & _
                                                                "Articolo.Gruppo + ' ' + tblGruppo.Descrizione AS Gruppo, " & _
                                                                "Articolo.Reparto + ' ' + tblReparto.Descrizione AS Reparto, " & _
                                                                "Articolo.Sesso + ' ' + tblSesso.Descrizione AS Sesso, " & _
                                                                "Articolo.Descrizione AS DescArticolo, " & _
                                                                "Articolo.Articolo + ' ' + Articolo.Descrizione AS Articolo, " & _
                                                                "SUM(Giacenza.Ordinato) AS SommaOrdinato, " & _
                                                                "SUM(Giacenza.PackingList) AS SommaPackingList " & _
                                                                "FROM ( ( ( ( ( ( Articolo INNER JOIN Giacenza ON Articolo.IDArticolo = " & _
                                                                "Giacenza.IDArticolo ) INNER JOIN Negozio ON Giacenza.IDNegozio = " & _
                                                                "Negozio.IDNegozio ) LEFT OUTER JOIN  tblSesso ON Articolo.Sesso = " & _
                                                                "tblSesso.Codice ) LEFT OUTER JOIN  tblMarchio ON Articolo.Marchio = " & _
                                                                "tblMarchio.Codice ) LEFT OUTER JOIN tblGruppo ON Articolo.Gruppo = " & _
                                                                "tblGruppo.Codice ) LEFT OUTER JOIN tblReparto ON Articolo.Reparto = " & _
                                                                "tblReparto.Codice )GROUP BY Negozio.IDNegozio + ' ' + Negozio.Descrizione, " & _
                                                                "Articolo.Marchio + ' ' + tblMarchio.Descrizione, Articolo.Gruppo + " & _
                                                                "' ' + tblGruppo.Descrizione, Articolo.Reparto + ' ' + " & _
                                                                "tblReparto.Descrizione, Articolo.Descrizione, Articolo.Articolo + " & _
                                                                "' ' + Articolo.Descrizione, Articolo.Sesso + ' ' + tblSesso.Descrizione " & _
                                                                "ORDER BY Articolo.Articolo + ' ' + Articolo.Descrizione", SQLDatabase.getDefaultOpenConnection)

                    Using Da As Data.Common.DbDataAdapter = MyCastDB.NuovoDataAdapter(cmdRptGiacenze)
                        Using ds As New DataSet
                            Da.Fill(ds, "comando")
                            Dim crHelper As New CrystalLibrary.CrystalHelper(rptCaricatoOrdinato1)
                            crHelper.DataSource = ds
                            crHelper.Open()
                            Try
                                crHelper.ReportSource.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                            End Try

                            CrystalReportViewer1.ReportSource = crHelper.ReportSource
                        End Using
                    End Using

                ' Same as ORDCARSP, with Articolo.Taglia and Articolo.Colore added to the SELECT,
                ' GROUP BY and ORDER BY. Each article splits into one row per size and colour,
                ' ordered by article, then colour, then size.
                Case "ORDCARDT"

                    cmdRptGiacenze = MyCastDB.NuovoCommand("SELECT Negozio.IDNegozio + ' ' + Negozio.Descrizione AS IDNegozio, Articolo.Marchio + ' ' + " & _
                                                                    "tblMarchio.Descrizione AS Marchio, Articolo.Gruppo +' ' + tblGruppo.Descrizione AS Gruppo, Articolo.Reparto + ' ' + " & _
                                                                    "tblReparto.Descrizione AS Reparto, Articolo.Sesso + ' ' + tblSesso.Descrizione AS Sesso, Articolo.Descrizione AS " & _
                                                                    "DescArticolo, Articolo.Articolo + ' ' + Articolo.Descrizione AS Articolo, Articolo.Taglia, Articolo.Colore, SUM(Giacenza.Ordinato) " & _
                                                                    "AS SommaOrdinato, SUM(Giacenza.PackingList) AS SommaPackingList FROM ( ( ( ( ( ( Articolo INNER JOIN " & _
                                                                    "Giacenza ON Articolo.IDArticolo = Giacenza.IDArticolo ) INNER JOIN Negozio ON Giacenza.IDNegozio = Negozio.IDNegozio ) " & _
                                                                    "LEFT OUTER JOIN tblSesso ON Articolo.Sesso = tblSesso.Codice ) LEFT OUTER JOIN tblMarchio ON Articolo.Marchio = " & _
                                                                    "tblMarchio.Codice ) LEFT OUTER JOIN tblGruppo ON Articolo.Gruppo = tblGruppo.Codice ) LEFT OUTER JOIN tblReparto " & _
                                                                    "ON Articolo.Reparto = tblReparto.Codice )GROUP BY Negozio.IDNegozio + ' ' + Negozio.Descrizione, Articolo.Marchio " & _
                                                                    "+ ' ' + tblMarchio.Descrizione, Articolo.Gruppo + ' ' + tblGruppo.Descrizione, Articolo.Reparto + ' ' + " & _
                                                                    "tblReparto.Descrizione, Articolo.Descrizione, Articolo.Articolo + ' ' + Articolo.Descrizione, Articolo.Sesso + " & _
                                                                    "' ' + tblSesso.Descrizione, Articolo.Taglia, Articolo.Colore ORDER BY Articolo.Articolo + ' ' + Articolo.Descrizione, " & _
                                                                    "Articolo.Colore, Articolo.Taglia", SQLDatabase.getDefaultOpenConnection)

                    Using Da As Data.Common.DbDataAdapter = MyCastDB.NuovoDataAdapter(cmdRptGiacenze)
                        Using ds As New DataSet
                            Da.Fill(ds, "comando")
                            Dim crHelper As New CrystalLibrary.CrystalHelper(rptCaricatoOrdinato1)
                            crHelper.DataSource = ds
                            crHelper.Open()
                            Try
                                crHelper.ReportSource.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                            End Try

                            CrystalReportViewer1.ReportSource = crHelper.ReportSource
                        End Using
                    End Using

                ' Sales statistics per store and article on rptStatisticaVenduto1. Colore and
                ' Taglia are returned as '-' constants, so the report's size and colour fields
                ' exist but do not split rows.
                Case "STATVENDSP"

                    Dim strWHERE As String
                    strWHERE = ""
                    ' Count is used as a Boolean here: any non-zero count is True.
                    If Negozi.Count Then
                        For Each strID As String In Negozi
                            ' Each store ID becomes an equality test, with embedded single quotes
                            ' doubled, and the trailing ' OR ' (four characters) is cut below.
                            ' Stores A and B give WHERE Movimento.IDNegozio = 'A' OR
                            ' Movimento.IDNegozio = 'B'.
                            strWHERE += "Movimento.IDNegozio = '" & Replace(strID, "'", "''") & "' OR "
                        Next
                        strWHERE = "WHERE " & strWHERE.Substring(0, strWHERE.Length - 4)
                    Else
                        ' With no store selected the form closes, and the Finally block of
                        ' caricaReport still runs after Exit Sub.
                        frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                        Me.Close()
                        Exit Sub
                    End If

                    ' Sums the precomputed rpt* columns of Movimento for each group.
                    ' ValoreRimanenza multiplies the article's current cost by each movement
                    ' quantity, so two movements of 3 and -1 at cost 5 give 10.
                    cmdRptStatisticheVenduto = MyCastDB.NuovoCommand("SELECT Articolo.Articolo + ' ' + Articolo.Descrizione AS " & _
                                                            "Articolo, Articolo.Descrizione AS DescArticolo, '-' as Colore, '-' as Taglia, Negozio.IDNegozio + " & _
                                                            "' ' + Negozio.Descrizione AS IDNegozio, Articolo.Marchio + " & _
                                                            "' ' + tblMarchio.Descrizione AS Marchio, Articolo.Reparto + " & _
                                                            "' ' + tblReparto.Descrizione AS Reparto, Articolo.Gruppo + " & _
                                                            "' ' + tblGruppo.Descrizione AS Gruppo, Articolo.Famiglia + " & _
                                                            "tblFamiglia.Descrizione AS Famiglia, SUM(Movimento.rptPackingList) " & _
                                                            "AS PackingList, SUM(Movimento.rptCarico) AS Carico, SUM(Movimento.rptScarico) " & _
                                                            "AS Scarico, SUM(Movimento.rptDisponibilita) " & _
                                                            "AS Disponibilita, SUM(Movimento.rptDisponibilitaCostoImponibile) " & _
                                                            "AS DisponibilitaCostoImponibile, SUM(Movimento.rptDisponibilitaCostoIvato) " & _
                                                            "AS DisponibilitaCostoIvato, SUM(Movimento.rptVenduto) AS Venduto, " & _
                                                            "SUM(Movimento.rptVendutoPrezzoIvato) AS VendutoPrezzoIvato, " & _
                                                            "SUM(Movimento.rptVendutoPrezzoImponibile) AS VendutoPrezzoImponibile, " & _
                                                            "SUM(Movimento.rptVendutoCostoImponibile) AS VendutoCostoImponibile, " & _
                                                            "SUM(Movimento.rptVendutoCostoIvato) AS VendutoCostoIvato, SUM(Articolo.Costo * Movimento.Quantita) " & _
                                                            "AS ValoreRimanenza FROM Articolo INNER JOIN Movimento " & _
                                                            "ON Articolo.IDArticolo = Movimento.IDArticolo INNER JOIN " & _
                                                            "Negozio ON Movimento.IDNegozio = Negozio.IDNegozio LEFT OUTER JOIN " & _
                                                            "tblFamiglia ON Articolo.Famiglia = tblFamiglia.Codice LEFT OUTER JOIN " & _
                                                            "tblMarchio ON Articolo.Marchio = tblMarchio.Codice LEFT OUTER JOIN " & _
                                                            "tblGruppo ON Articolo.Gruppo = tblGruppo.Codice LEFT OUTER JOIN " & _
                                                            "tblReparto ON Articolo.Reparto = tblReparto.Codice " & strWHERE & " " & _
                                                            "GROUP BY Negozio.IDNegozio + ' ' + Negozio.Descrizione, " & _
                                                            "Articolo.Marchio + ' ' + tblMarchio.Descrizione, Articolo.Gruppo + " & _
                                                            "' ' + tblGruppo.Descrizione, Articolo.Reparto + ' ' + tblReparto.Descrizione, " & _
                                                            "Articolo.Descrizione, Articolo.Articolo + " & _
                                                            "' ' + Articolo.Descrizione, Articolo.Famiglia + tblFamiglia.Descrizione ", SQLDatabase.getDefaultOpenConnection)

                    Using Da As Data.Common.DbDataAdapter = MyCastDB.NuovoDataAdapter(cmdRptStatisticheVenduto)
                        Using ds As New DataSet
                            Da.Fill(ds, "comando")
                            Dim crHelper As New CrystalLibrary.CrystalHelper(rptStatisticaVenduto1)
                            crHelper.DataSource = ds
                            crHelper.Open()
                            Try
                                crHelper.ReportSource.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                            End Try

                            CrystalReportViewer1.ReportSource = crHelper.ReportSource
                        End Using
                    End Using

                ' Same statistics as STATVENDSP, but with the real Colore and Taglia in both the
                ' SELECT and the GROUP BY, so each article splits per colour and size.
                Case "STATVENDDT"

                    Dim strWHERE As String
                    strWHERE = ""
                    If Negozi.Count Then
                        For Each strID As String In Negozi
                            strWHERE += "Movimento.IDNegozio = '" & Replace(strID, "'", "''") & "' OR "
                        Next
                        strWHERE = "WHERE " & strWHERE.Substring(0, strWHERE.Length - 4)
                    Else
                        frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                        Me.Close()
                        Exit Sub
                    End If

                    cmdRptStatisticheVenduto = MyCastDB.NuovoCommand("SELECT Articolo.Articolo + ' ' + Articolo.Descrizione AS Articolo, " & _
                                                            "Articolo.Descrizione AS DescArticolo, Articolo.Colore, Articolo.Taglia, Negozio.IDNegozio + ' ' + " & _
                                                            "Negozio.Descrizione AS IDNegozio, Articolo.Marchio + " & _
                                                            "' ' + tblMarchio.Descrizione AS Marchio, Articolo.Reparto + " & _
                                                            "' ' + tblReparto.Descrizione AS Reparto, Articolo.Gruppo + " & _
                                                            "' ' + tblGruppo.Descrizione AS Gruppo, " & _
                                                            "Articolo.Famiglia + " & _
                                                            "tblFamiglia.Descrizione AS Famiglia, SUM(Movimento.rptPackingList) AS PackingList, " & _
                                                            "SUM(Movimento.rptCarico) AS Carico, SUM(Movimento.rptScarico) " & _
                                                            "AS Scarico, SUM(Movimento.rptDisponibilita) " & _
                                                            "AS Disponibilita, SUM(Movimento.rptDisponibilitaCostoImponibile) " & _
                                                            "AS DisponibilitaCostoImponibile, SUM(Movimento.rptDisponibilitaCostoIvato) " & _
                                                            "AS DisponibilitaCostoIvato, SUM(Movimento.rptVenduto) AS Venduto, " & _
                                                            "SUM(Movimento.rptVendutoPrezzoIvato) AS VendutoPrezzoIvato, " & _
                                                            "SUM(Movimento.rptVendutoPrezzoImponibile) AS VendutoPrezzoImponibile, " & _
                                                            "SUM(Movimento.rptVendutoCostoImponibile) AS VendutoCostoImponibile, " & _
                                                            "SUM(Movimento.rptVendutoCostoIvato) AS VendutoCostoIvato, SUM(Articolo.Costo * " & _
                                                            "Movimento.Quantita) AS ValoreRimanenza FROM ( ( ( ( ( ( " & _
                                                            "Articolo INNER JOIN Movimento ON Articolo.IDArticolo = Movimento.IDArticolo ) " & _
                                                            "INNER JOIN Negozio ON Movimento.IDNegozio = Negozio.IDNegozio ) LEFT OUTER JOIN " & _
                                                            "tblFamiglia ON Articolo.Famiglia = tblFamiglia.Codice ) LEFT OUTER JOIN tblMarchio ON " & _
                                                            "Articolo.Marchio = tblMarchio.Codice ) LEFT OUTER JOIN tblGruppo ON Articolo.Gruppo = " & _
                                                            "tblGruppo.Codice ) LEFT OUTER JOIN tblReparto ON Articolo.Reparto = tblReparto.Codice ) " & strWHERE & " " & _
                                                            "GROUP BY Negozio.IDNegozio + ' ' + Negozio.Descrizione, Articolo.Marchio + ' ' + tblMarchio.Descrizione, " & _
                                                            "Articolo.Gruppo + ' ' + tblGruppo.Descrizione, Articolo.Reparto + ' ' + tblReparto.Descrizione, " & _
                                                            "Articolo.Descrizione, Articolo.Articolo + ' ' +" & _
                                                            " Articolo.Descrizione, Articolo.Famiglia + tblFamiglia.Descrizione, Articolo.Taglia, " & _
                                                            "Articolo.Colore ", SQLDatabase.getDefaultOpenConnection)

                    Using Da As Data.Common.DbDataAdapter = MyCastDB.NuovoDataAdapter(cmdRptStatisticheVenduto)
                        Using ds As New DataSet
                            Da.Fill(ds, "comando")
                            Dim crHelper As New CrystalLibrary.CrystalHelper(rptStatisticaVenduto1)
                            crHelper.DataSource = ds
                            crHelper.Open()
                            Try
                                crHelper.ReportSource.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                            End Try

                            CrystalReportViewer1.ReportSource = crHelper.ReportSource
                        End Using
                    End Using

                ' Sales statistics with a second set of period columns. It counts Movimento rows
                ' of the selected stores whose date falls in a range stored in tblAppoggioFiltri.
                ' The LEFT OUTER JOIN to View_VendutoPerPeriodo on IDMovimento adds the period
                ' sums only for movements found in that view, leaving them NULL for the rest. DTda
                ' and DTa are not used.
                Case "STATVENDPERIODO"

                    Dim strWHERE As String
                    strWHERE = ""
                    If Negozi.Count Then
                        For Each strID As String In Negozi
                            strWHERE += "Movimento.IDNegozio = '" & Replace(strID, "'", "''") & "' OR "
                        Next
                        strWHERE = "WHERE " & strWHERE.Substring(0, strWHERE.Length - 4)
                    Else
                        frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                        Me.Close()
                        Exit Sub
                    End If

                    ' The INNER JOIN on tblAppoggioFiltri acts as the date filter. A movement
                    ' contributes once for each row whose DataInf..DataSup range contains its
                    ' date, and not at all when no row's range does.
                    cmdRptStatisticheVendutoPeriodo = MyCastDB.NuovoCommand("SELECT Negozio.IDNegozio + ' ' + Negozio.Descrizione AS " & _
                                                                                "IDNegozio, Articolo.Marchio + ' ' + tblMarchio.Descrizione AS Marchio, " & _
                                                                                "Articolo.Gruppo + ' ' + tblGruppo.Descrizione AS Gruppo, " & _
                                                                                "Articolo.Reparto + ' ' + tblReparto.Descrizione AS Reparto, " & _
                                                                                "Articolo.Sesso + ' ' + tblSesso.Descrizione AS Sesso, " & _
                                                                                "Articolo.Descrizione AS DescArticolo, Articolo.Articolo + " & _
                                                                                "' ' + Articolo.Descrizione AS Articolo, SUM(Movimento.rptDisponibilita) AS Disponibilita, " & _
                                                                                "SUM(Movimento.rptDisponibilitaCostoImponibile) AS DisponibilitaCostoImponibile, " & _
                                                                                "SUM(Movimento.rptDisponibilitaCostoIvato) " & _
                                                                                "AS DisponibilitaCostoIvato, SUM(Movimento.rptVenduto) AS Venduto, SUM(Movimento.rptVendutoPrezzoIvato) AS VendutoPrezzoIvato, " & _
                                                                                "SUM(Movimento.rptVendutoPrezzoImponibile) " & _
                                                                                "AS VendutoPrezzoImponibile, SUM(Movimento.rptVendutoCostoImponibile) AS VendutoCostoImponibile, " & _
                                                                                "SUM(Movimento.rptVendutoCostoIvato) AS VendutoCostoIvato, " & _
                                                                                "SUM(View_VendutoPerPeriodo.rptVenduto) AS " & _
                                                                                "rptVendutoPeriodo, SUM(View_VendutoPerPeriodo.VendutoPrezzoIvato) AS VendutoPrezzoIvatoPeriodo, " & _
                                                                                "SUM(View_VendutoPerPeriodo.VendutoPrezzoImponibile) AS VendutoPrezzoImponibilePeriodo, " & _
                                                                                "SUM(View_VendutoPerPeriodo.VendutoCostoImponibile) AS " & _
                                                                                "VendutoCostoImponibilePeriodo, SUM(View_VendutoPerPeriodo.VendutoCostoIvato) AS VendutoCostoIvatoPeriodo " & _
                                                                                "FROM ( ( ( ( ( ( ( " & _
                                                                                "Articolo INNER JOIN Movimento ON Articolo.IDArticolo = Movimento.IDArticolo ) " & _
                                                                                "INNER JOIN Negozio ON Movimento.IDNegozio = Negozio.IDNegozio ) LEFT OUTER JOIN " & _
                                                                                "View_VendutoPerPeriodo ON Movimento.IDMovimento = " & _
                                                                                "View_VendutoPerPeriodo.IDMovimento ) LEFT OUTER JOIN tblSesso ON Articolo.Sesso = " & _
                                                                                "tblSesso.Codice ) LEFT OUTER JOIN tblMarchio ON Articolo.Marchio = tblMarchio.Codice ) LEFT OUTER JOIN " & _
                                                                                "tblGruppo ON Articolo.Gruppo = tblGruppo.Codice ) LEFT OUTER JOIN " & _
                                                                                "tblReparto ON Articolo.Reparto = tblReparto.Codice ) INNER JOIN " & _
                                                                                "tblAppoggioFiltri ON Movimento.Data >= tblAppoggioFiltri.DataInf AND " & _
                                                                                "Movimento.Data <= tblAppoggioFiltri.DataSup " & strWHERE & _
                                                                                "GROUP BY Negozio.IDNegozio + ' ' + Negozio.Descrizione, " & _
                                                                                "Articolo.Marchio + ' ' + tblMarchio.Descrizione, Articolo.Gruppo + ' ' + tblGruppo.Descrizione, " & _
                                                                                "Articolo.Reparto + ' ' + tblReparto.Descrizione, Articolo.Descrizione, " & _
                                                                                "Articolo.Articolo + " & _
                                                                                "' ' + Articolo.Descrizione, " & _
                                                                                "Articolo.Sesso + ' ' + tblSesso.Descrizione " & _
                                                                                "ORDER BY " & _
                                                                                "Articolo.Articolo + " & _
                                                                                "' ' + Articolo.Descrizione", SQLDatabase.getDefaultOpenConnection)

                    Using Da As Data.Common.DbDataAdapter = MyCastDB.NuovoDataAdapter(cmdRptStatisticheVendutoPeriodo)
                        Using ds As New DataSet
                            Da.Fill(ds, "comando")
                            Dim crHelper As New CrystalLibrary.CrystalHelper(rptStatisticaVendutoPerPeriodo1)
                            crHelper.DataSource = ds
                            crHelper.Open()
                            Try
                                crHelper.ReportSource.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                            End Try

                            CrystalReportViewer1.ReportSource = crHelper.ReportSource

                            ' The report's PercentualeDiSegnalazione parameter is supplied through
                            ' the viewer as one discrete value.
                            Dim ParamFields As New ParameterFields

                            Dim ParamField As New ParameterField

                            Dim DiscreteVal As New ParameterDiscreteValue

                            ' The threshold is read from
                            ' Manager.CFGManager.SogliaReportStatVenduto each time this report
                            ' loads.
                            DiscreteVal.Value = Manager.CFGManager.SogliaReportStatVenduto
                            ParamField.Name = "PercentualeDiSegnalazione"
                            ParamField.CurrentValues.Add(DiscreteVal)


                            ParamFields.Add(ParamField)
                            CrystalReportViewer1.ParameterFieldInfo = ParamFields

                        End Using
                    End Using
                ' Ranked sales statistics. Options are an exclusive end date, a minimum sold
                ' quantity, a sort key with direction, and a colour/size split.
                Case "STATTHEBESTOF"

                    Dim strWHERE As String
                    Dim strHaving As String
                    Dim strOrder As String
                    strWHERE = ""
                    strHaving = ""
                    strOrder = ""
                    If Negozi.Count Then
                        For Each strID As String In Negozi
                            strWHERE += "Movimento.IDNegozio = '" & Replace(strID, "'", "''") & "' OR "
                        Next
                        ' The OR list is wrapped in parentheses so that the date condition
                        ' appended next applies to every store; without them, AND would bind only
                        ' to the last store's test.
                        strWHERE = "WHERE (" & strWHERE.Substring(0, strWHERE.Length - 4) & ")"

                        ' @Data is an exclusive upper bound: only movements strictly before DTa
                        ' are counted. The bound and its parameter are added only when DTa is set.
                        If DTa <> DataInizio Then strWHERE &= " And Movimento.Data<@Data "

                        ' HAVING filters on the grouped sold sum: with vendutoDa 5, a group that
                        ' sold 4 is dropped and one that sold 5 is kept.
                        If vendutoDa > 0 Then
                            strHaving = " HAVING SUM(Movimento.rptVenduto)>= @venduto"
                        End If

                        If campoOrdine <> "" Then
                            strOrder = " ORDER BY "
                            Select Case campoOrdine
                                Case "disponibilita"
                                    strOrder &= "SUM(Movimento.rptDisponibilita)"
                                Case "venduto"
                                    strOrder &= "SUM(Movimento.rptVenduto)"
                                Case "pvenduto"
                                    ' Sell-through ratio: sold divided by available, with an
                                    ' availability of zero replaced by 1 so the division cannot
                                    ' fail. Sold 3 of 12 available sorts as 0.25; sold 4 with 0
                                    ' available sorts as 4. The CAST keeps the fraction even when
                                    ' the sums are integers.
                                    strOrder &= "CAST(SUM(Movimento.rptVenduto) AS FLOAT)/ (CASE SUM(Movimento.rptDisponibilita) WHEN  0 THEN 1 ELSE SUM(Movimento.rptDisponibilita) END )"
                            End Select
                            ' DESC is appended only inside the campoOrdine test, so without a sort
                            ' field the flag has no effect.
                            If bDecrescente Then strOrder &= " DESC"
                        End If


                    Else
                        frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                        Me.Close()
                        Exit Sub
                    End If

                    ' The two IIf calls must agree. When bTgColore is True, Colore and Taglia are
                    ' both selected and both added to GROUP BY; otherwise constant '-' columns are
                    ' selected and grouping stays per article. strHaving and strOrder follow GROUP
                    ' BY in the order SQL requires.
                    cmdRptStatisticheVenduto = MyCastDB.NuovoCommand("SELECT Articolo.Articolo + ' ' + Articolo.Descrizione AS " & _
                                                        "Articolo, Articolo.Descrizione AS DescArticolo," & IIf(bTgColore, "Articolo.Colore, Articolo.Taglia", "'-' AS colore,'-' AS taglia") & _
                                                        ", Negozio.IDNegozio + ' ' + Negozio.Descrizione AS " & _
                                                        "IDNegozio, Articolo.Marchio + ' ' + tblMarchio.Descrizione AS Marchio, " & _
                                                        "Articolo.Reparto + ' ' + tblReparto.Descrizione AS Reparto, " & _
                                                        "Articolo.Gruppo + ' ' + tblGruppo.Descrizione AS Gruppo, " & _
                                                        "Articolo.Famiglia + " & _
                                                        "tblFamiglia.Descrizione AS Famiglia, SUM(Movimento.rptPackingList) AS " & _
                                                        "PackingList, SUM(Movimento.rptCarico) AS Carico, SUM(Movimento.rptScarico) AS " & _
                                                        "Scarico, SUM(Movimento.rptDisponibilita) AS Disponibilita, " & _
                                                        "SUM(Movimento.rptDisponibilitaCostoImponibile) AS " & _
                                                        "DisponibilitaCostoImponibile, SUM(Movimento.rptDisponibilitaCostoIvato) AS " & _
                                                        "DisponibilitaCostoIvato, SUM(Movimento.rptVenduto) AS Venduto, " & _
                                                        "SUM(Movimento.rptVendutoPrezzoIvato) AS VendutoPrezzoIvato, " & _
                                                        "SUM(Movimento.rptVendutoPrezzoImponibile) AS VendutoPrezzoImponibile, " & _
                                                        "SUM(Movimento.rptVendutoCostoImponibile) AS VendutoCostoImponibile, " & _
                                                        "SUM(Movimento.rptVendutoCostoIvato) AS VendutoCostoIvato, " & _
                                                        "SUM(Articolo.Costo * Movimento.Quantita) AS ValoreRimanenza " & _
                                                        "FROM ( ( ( ( ( ( Articolo " & _
                                                        "INNER JOIN Movimento ON Articolo.IDArticolo = Movimento.IDArticolo ) " & _
                                                        "INNER JOIN Negozio ON Movimento.IDNegozio = Negozio.IDNegozio ) LEFT OUTER JOIN " & _
                                                        "tblFamiglia ON Articolo.Famiglia = tblFamiglia.Codice ) LEFT OUTER JOIN tblMarchio ON " & _
                                                        "Articolo.Marchio = tblMarchio.Codice ) LEFT OUTER JOIN tblGruppo ON Articolo.Gruppo = " & _
                                                        "tblGruppo.Codice ) LEFT OUTER JOIN tblReparto ON Articolo.Reparto = tblReparto.Codice ) " & _
                                                        strWHERE & _
                                                        " GROUP BY Negozio.IDNegozio + ' ' + Negozio.Descrizione, Articolo.Marchio + ' ' + tblMarchio.Descrizione, " & _
                                                        "Articolo.Gruppo + ' ' + tblGruppo.Descrizione, Articolo.Reparto + ' ' + tblReparto.Descrizione, " & _
                                                        "Articolo.Descrizione, Articolo.Articolo + " & _
                                                        "' ' + Articolo.Descrizione, " & _
                                                        "Articolo.Famiglia + tblFamiglia.Descrizione " & IIf(bTgColore, ",Articolo.Colore, Articolo.Taglia", "") & strHaving & strOrder, SQLDatabase.getDefaultOpenConnection)
                    ' Added under the same DTa test that adds @Data to the WHERE clause above.
                    If DTa <> DataInizio Then
                        ' The value bound here is the DateTime DTa itself, including any time
                        ' part, whereas the other branches pass ToShortDateString text.
                        cmdRptStatisticheVenduto.Parameters.Add(MyCastDB.NuovoParametro("@Data", MyCastDB.tipiDati.Data, 50))
                        cmdRptStatisticheVenduto.Parameters("@data").Value = DTa
                    End If
                    ' @venduto is added under the same vendutoDa > 0 test that put the HAVING
                    ' clause into the text.
                    If vendutoDa > 0 Then
                        cmdRptStatisticheVenduto.Parameters.Add(MyCastDB.NuovoParametro("@venduto", MyCastDB.tipiDati.Intero, 50))
                        cmdRptStatisticheVenduto.Parameters("@venduto").Value = vendutoDa
                    End If
                    Using Da As Data.Common.DbDataAdapter = MyCastDB.NuovoDataAdapter(cmdRptStatisticheVenduto)
                        Using ds As New DataSet
                            Da.Fill(ds, "comando")
                            Dim crHelper As New CrystalLibrary.CrystalHelper(rptStatisticaTheBestOf1)
                            crHelper.DataSource = ds
                            crHelper.Open()
                            Try
                                crHelper.ReportSource.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                            End Try

                            CrystalReportViewer1.ReportSource = crHelper.ReportSource

                        End Using
                    End Using
            End Select

            ' Reached after any branch that completes, including a kind that matches no Case. Exit
            ' Sub and exceptions skip it.
            Me.TopMost = True

        Catch ex As Exception
            ' Any exception from SQL building, filling or report setup ends here. This includes
            ' parsing failures in the RitornaStringaSql functions when strFiltri has too few
            ' fields or an empty season or collection field. The user sees the message, and
            ' Finally still resets the viewer.
            frmMsgBox.MostraMessaggio("Errore nella visualizzazione del report: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        Finally
            Application.DoEvents()
            Me.Cursor = Cursors.Default
            ' Preloading keeps the viewer hidden, and a normal load shows it. After an error or an
            ' early exit, the viewer shows whatever source it already held.
            If precaricamento Then
                CrystalReportViewer1.Visible = False
            Else
                CrystalReportViewer1.Visible = True
            End If
            CrystalReportViewer1.Cursor = Windows.Forms.Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Builds the order-line query for the Ordini kinds: one row per order line with cost times
    ''' quantity, limited to the selected stores and to sample types whose Desvar key is RAV. Extra
    ''' filters have the form 'year;seasons'. With no stores it shows a message, closes the form and
    ''' returns an empty string, which caricaReport treats as a stop signal.
    ''' </summary>
    Private Function RitornaStringaSqlOrdini(ByVal strFiltriAggiuntivi As String) As String
        Dim strSql As String = ""
        Dim strFimliAggiuntivi As String
        Dim dataOrdine As Date = Nothing
        Dim caratteri() As Char
        Dim chr As Char
        Dim strFiltriStagione As String = ""

        If Negozi.Count Then
            'seleziono i negozi
            For Each strID As String In Negozi
                strSql += "OrdineT.IDNegozio = '" & Replace(strID, "'", "''") & "' OR "
            Next
            ' The store tests are parenthesised so that the Desvar condition and the later AND
            ' clauses apply to all of them.
            strSql = "WHERE (Desvar.Chiave = N'RAV') AND (" & strSql.Substring(0, strSql.Length - 4) & ")"
            If strFiltriAggiuntivi <> "" Then
                ' Only the last two characters of the first field are compared with OrdineT.Anno,
                ' so 0123 becomes 23. A first field shorter than two characters, or a string with
                ' no ';', raises an exception that the Catch in caricaReport reports.
                strFimliAggiuntivi = strFiltriAggiuntivi.Split(Char.Parse(";")).GetValue(0).ToString
                strSql += " AND (OrdineT.Anno=N'" & Replace(strFimliAggiuntivi.Substring(strFimliAggiuntivi.Length - 2), "'", "''") & "')"
                strFimliAggiuntivi = strFiltriAggiuntivi.Split(Char.Parse(";")).GetValue(1).ToString
                ' Each character of the second field is one season code. AB gives
                ' (OrdineT.Stagione=N'A') OR (OrdineT.Stagione=N'B') once Substring(4) strips the
                ' leading ' OR '. An empty second field makes Substring(4) throw.
                caratteri = strFimliAggiuntivi.ToCharArray
                For Each chr In caratteri
                    strFiltriStagione &= " OR (OrdineT.Stagione=N'" & Replace(chr.ToString, "'", "''") & "')"
                Next
                strSql &= " AND (" & strFiltriStagione.Substring(4) & ")"
            End If

            ' Costo is the line's unit cost times its quantity, so 3 pieces at 12 give 36; Capi is
            ' the quantity itself.
            Return "SELECT Negozio.IDNegozio + ' ' + Negozio.Descrizione AS IdNegozio," & _
                " Negozio.Citta, OrdineT.NumOrd as Numero, OrdineT.DataOrd AS Data, " & _
                "Desvar.Descrizione as Marchio, OrdineD.Articolo as CodArticolo, OrdineD.Taglia, " & _
                "OrdineD.Colore, OrdineD.Descrizione AS DescArticolo, " & _
                "OrdineD.Costo * OrdineD.Quantita as Costo, OrdineD.Quantita as Capi FROM " & _
                "OrdineT INNER JOIN OrdineD ON OrdineT.IDOrdineT = OrdineD.IDOrdineT " & _
                "INNER JOIN Negozio ON OrdineT.IDNegozio = Negozio.IDNegozio " & _
                "INNER JOIN Desvar ON OrdineT.TipoCampionario = Desvar.Codice " & strSql

        Else
            frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Me.Close()
            Return ""
        End If

    End Function

    ''' <summary>
    ''' Builds the packing-list query from movements of type PackingList for the selected stores,
    ''' joined to the trip header (PLT) and its lines (PLD). Rows are summed per store, trip, date,
    ''' DDT number, article, size and colour. Optional date bounds become placeholders that
    ''' caricaReport fills, and extra filters have the form 'trip;ddt'.
    ''' </summary>
    Private Function RitornaStringaSqlPL(ByVal strFiltriAggiuntivi As String) As String
        Dim strSql As String = ""
        Dim dataDocumento As Date = Nothing
        Dim strNumPlVP As String
        Dim strNumDdtVP As String

        If Negozi.Count Then
            'seleziono i negozi
            For Each strID As String In Negozi
                strSql += "Movimento.IDNegozio = '" & Replace(strID, "'", "''") & "' OR "
            Next
            strSql = "WHERE (Movimento.TipoDocumento = 'PackingList') AND (" & strSql.Substring(0, strSql.Length - 4) & ")"

            ' Both date bounds are inclusive and use the same default-Date test as caricaReport,
            ' which adds @DaData and @AData only under these conditions.
            If DTda <> dataDocumento Then strSql += " AND (Movimento.Data>=@DaData)"
            If DTa <> dataDocumento Then strSql += " AND (Movimento.Data<=@AData)"
            If strFiltriAggiuntivi <> "" Then

                strNumPlVP = strFiltriAggiuntivi.Split(Char.Parse(";")).GetValue(0).ToString
                ' An empty trip field is skipped; otherwise PLT.NumeroViaggio must match it
                ' exactly.
                If strNumPlVP.CompareTo("") <> 0 Then strSql = strSql & " AND (PLT.NumeroViaggio=N'" & Replace(strNumPlVP, "'", "''") & "')"
                strNumDdtVP = strFiltriAggiuntivi.Split(Char.Parse(";")).GetValue(1).ToString
                ' The DDT field can match anywhere inside PLD.NumeroDDT through LIKE with % on
                ' both sides, so 12 also matches 3120. Any % or _ the user types also acts as a
                ' wildcard.
                If strNumDdtVP.CompareTo("") <> 0 Then strSql = strSql & " AND (PLD.NumeroDDT LIKE N'%" & Replace(strNumDdtVP, "'", "''") & "%')"
            End If

            ' In the nested JOIN ... ON syntax, each ON pairs with the join opened just before it.
            ' PLD links to PLT, Movimento links to PLD, Articolo links to Movimento, and finally
            ' Negozio links to the whole group. Matching on both IDArticolo and CodiceDocumento =
            ' IDPLT ties each movement to the line of its own packing list.
            Return "SELECT Negozio.IDNegozio + ' ' + Negozio.Descrizione AS IDNegozio, " & _
                    "Negozio.Citta, PLT.NumeroViaggio, Movimento.Data, PLD.Numeroddt, " & _
                    "SUM(Movimento.Quantita) AS TotCapi, SUM(Movimento.Quantita * Movimento.costo) AS TotCosto, " & _
                    "Articolo.Articolo AS CodArticolo, " & _
                    "Articolo.Descrizione AS DescArticolo, Articolo.Taglia, Articolo.Colore " & _
                    "FROM Negozio " & _
                    "INNER JOIN Movimento INNER JOIN PLT INNER JOIN PLD ON PLT.IDPLT = PLD.IDPLT " & _
                    "ON Movimento.IDArticolo = PLD.IDArticolo AND Movimento.CodiceDocumento = PLD.IDPLT " & _
                    "INNER JOIN Articolo ON Movimento.IDArticolo = Articolo.IDArticolo ON " & _
                    "Negozio.IDNegozio = Movimento.IDNegozio " & strSql & "GROUP BY Negozio.IDNegozio + ' ' + Negozio.Descrizione, " & _
                    "Negozio.Citta, PLT.NumeroViaggio, Movimento.Data, PLD.Numeroddt, Articolo.Articolo, " & _
                    "  Articolo.Descrizione, Articolo.Taglia, Articolo.Colore "

        Else
            frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Me.Close()
            Return ""

        End If
    End Function

    ''' <summary>
    ''' Builds the ordered-versus-loaded query. A derived table TB unions order quantities per store
    ''' and article (with PackingList 0) and packing-list movement sums per store and article (with
    ''' Ordinato 0). The outer query sums TB per store and article and adds lookup descriptions:
    ''' ordered 10 and loaded 7 give TotOrdinato 10, TotCaricato 7 and Mancante 3. Extra filters
    ''' have the form 'year;seasons;printType;direction'.
    ''' </summary>
    Private Function RitornaStringaSqlOrdinatoCaricato(ByVal strFiltriAggiuntivi As String) As String
        Dim strSql As String = ""       'stringa della query, ritornata dalla funzione
        Dim strFiltroNegoziPL As String = ""
        Dim strFiltroNegoziOrdini As String = ""
        Dim strColorTaglia As String = ""
        Dim strFiltriColTgInnerOrdine As String = ""
        Dim dataOrdine As Date = Nothing
        Dim caratteri() As Char
        Dim chr As Char
        Dim strFiltriStagione As String = ""
        Dim strFiltriStagione2 As String = ""
        Dim strAnno As String
        Dim strStagioni As String
        Dim strTipoStampa As String
        Dim strSelectCarOrd As String = ""

        If Negozi.Count Then
            'seleziono i negozi
            For Each strID As String In Negozi
                ' Two store filters are built in parallel: one qualified with OrdineT for the
                ' order subquery, and one unqualified for the Movimento subquery.
                strFiltroNegoziOrdini += "OrdineT.IDNegozio = '" & Replace(strID, "'", "''") & "' OR "
                strFiltroNegoziPL += "IDNegozio = '" & Replace(strID, "'", "''") & "' OR "
            Next

            strFiltroNegoziOrdini = "WHERE (" & strFiltroNegoziOrdini.Substring(0, strFiltroNegoziOrdini.Length - 4) & ")"
            strFiltroNegoziPL = "WHERE (" & strFiltroNegoziPL.Substring(0, strFiltroNegoziPL.Length - 4) & ")"

            If strFiltriAggiuntivi <> "" Then
                strAnno = strFiltriAggiuntivi.Split(Char.Parse(";")).GetValue(0).ToString
                ' The year and season filters go into both subqueries: on OrdineT.Anno and
                ' OrdineT.Stagione for orders, and on the unqualified Anno and Stagione of the
                ' Movimento subquery. As in RitornaStringaSqlOrdini, only the last two year
                ' characters are used.
                strFiltroNegoziOrdini += " AND (OrdineT.Anno=N'" & Replace(strAnno.Substring(strAnno.Length - 2), "'", "''") & "')"
                strFiltroNegoziPL += " AND (Anno=N'" & Replace(strAnno.Substring(strAnno.Length - 2), "'", "''") & "')"
                strStagioni = strFiltriAggiuntivi.Split(Char.Parse(";")).GetValue(1).ToString
                caratteri = strStagioni.ToCharArray
                For Each chr In caratteri
                    strFiltriStagione &= " OR (OrdineT.Stagione=N'" & Replace(chr.ToString, "'", "''") & "')"
                    strFiltriStagione2 &= " OR (Stagione=N'" & Replace(chr.ToString, "'", "''") & "')"
                Next
                strFiltroNegoziOrdini &= " AND (" & strFiltriStagione.Substring(4) & ")"
                strFiltroNegoziPL &= " AND (" & strFiltriStagione2.Substring(4) & ")"
                strTipoStampa = strFiltriAggiuntivi.Split(Char.Parse(";")).GetValue(2).ToString
                ' The third field picks the measure appended to the ORDER BY after the fixed
                ' store, brand, department and band keys. An unknown value falls back to the
                ' ordered sum and shows an error message, and the query still runs.
                Select Case strTipoStampa
                    Case "Ordinato"
                        strSelectCarOrd = ", SUM(TB.Ordinato) "
                    Case "PL"
                        strSelectCarOrd = ", SUM(TB.PackingList) "
                    Case "Differenza"
                        strSelectCarOrd = ", SUM(TB.Ordinato - TB.PackingList) "
                    Case Else
                        strSelectCarOrd = ", SUM(TB.Ordinato) "
                        frmMsgBox.MostraMessaggio("Errore nella selezione della stampa", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                End Select
                ' The fourth field adds only ASC or DESC, through DirezioneOrdinamento. Any other
                ' text leaves SQL's default ascending order.
                strSelectCarOrd &= DirezioneOrdinamento(strFiltriAggiuntivi.Split(Char.Parse(";")).GetValue(3).ToString)
            End If

            ' The Fascia and Articolo kinds select a constant '-' for size and colour and do not
            ' group by them. Every other kind groups by the real size and colour and also orders
            ' by Articolo before the chosen measure. Without extra filters, the ORDER BY tail is
            ' just ', Articolo' in that case and empty otherwise.
            Select Case tipo
                Case "OrdiniPLFascia"
                    strColorTaglia = "'-' as Taglia,'-' as Colore, "
                    strFiltriColTgInnerOrdine = ""
                Case "OrdiniPLArticolo"
                    strColorTaglia = "'-' as Taglia,'-' as Colore, "
                    strFiltriColTgInnerOrdine = ""
                Case Else
                    strColorTaglia = "Articolo.Taglia, Articolo.Colore, "
                    strFiltriColTgInnerOrdine = "Articolo.Taglia, Articolo.Colore, "
                    strSelectCarOrd = ", Articolo" & strSelectCarOrd
            End Select



            ' Example ORDER BY for OrdiniPLTaglia with printType Differenza and direction desc:
            ' ORDER BY TB.IDNegozio, Articolo.Marchio, Articolo.Reparto, Articolo.Fascia ,
            ' Articolo, SUM(TB.Ordinato - TB.PackingList)  DESC. The RIGHT OUTER JOINs to
            ' tblMarchio and tblReparto and the LEFT OUTER JOIN to tblFascia keep rows whose codes
            ' have no lookup entry.
            strSql = "SELECT Articolo.Articolo, Articolo.Descrizione AS DescArticolo, " & _
                     strColorTaglia & _
                     " TB.IDNegozio, Negozio.Descrizione AS DescNegozio, " & _
                     "Articolo.Marchio, tblMarchio.Descrizione AS DescMarchio, Articolo.Reparto, tblReparto.Descrizione " & _
                     "AS DescReparto, Articolo.Fascia, tblFascia.Descrizione AS DescFascia, " & _
                     "SUM(TB.Ordinato) AS TotOrdinato, SUM(TB.PackingList)  AS TotCaricato, " & _
                     "SUM(TB.Ordinato - TB.PackingList) AS Mancante " & _
                     "FROM tblReparto RIGHT OUTER JOIN " & _
                     "tblMarchio RIGHT OUTER JOIN Negozio INNER JOIN " & _
                     "((SELECT OrdineT.IDNegozio, OrdineD.IDArticolo, SUM(OrdineD.Quantita) AS Ordinato, " & _
                     "0 AS PackingList FROM OrdineD LEFT OUTER JOIN OrdineT ON " & _
                     "OrdineD.IDOrdineT = OrdineT.IDOrdineT " & strFiltroNegoziOrdini & _
                     " GROUP BY OrdineT.IDNegozio, OrdineD.IDArticolo ) " & _
                     "UNION ALL " & _
                     "(SELECT IDNegozio, IDArticolo, 0 AS Ordinato, SUM(rptPackingList) " & _
                     "AS PackingList FROM Movimento " & strFiltroNegoziPL & _
                     " GROUP BY IDNegozio, IDArticolo)) AS TB INNER JOIN " & _
                     "Articolo ON TB.IDArticolo = Articolo.IDArticolo ON Negozio.IDNegozio = TB.IDNegozio ON " & _
                     "tblMarchio.Codice = Articolo.Marchio LEFT OUTER JOIN " & _
                     "tblFascia ON Articolo.Fascia = tblFascia.Codice ON " & _
                     "tblReparto.Codice = Articolo.Reparto " & _
                     "GROUP BY TB.IDNegozio, " & strFiltriColTgInnerOrdine & _
                     " Articolo.Articolo, Articolo.Descrizione, Negozio.Descrizione, " & _
                     " Articolo.Reparto, tblReparto.Descrizione, " & _
                     "Articolo.Marchio, tblMarchio.Descrizione, Articolo.Fascia, tblFascia.Descrizione " & _
                     "ORDER BY TB.IDNegozio, Articolo.Marchio, Articolo.Reparto, " & _
                     "Articolo.Fascia " & strSelectCarOrd

            Return strSql
        Else
            frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Me.Close()
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Builds the loaded-versus-sold query. Like RitornaStringaSqlOrdinatoCaricato, it unions an
    ''' order subquery (only Ordinato filled, every other measure 0) with a Movimento subquery
    ''' (every rpt* measure summed, Ordinato 0) into TB, then sums per store and article.
    ''' Percentuale is sold over available times 100, or 0 when availability sums to 0. Extra
    ''' filters have the form 'year;collections;printType;direction'.
    ''' </summary>
    Private Function RitornaStringaSqlCaricatoVenduto(ByVal strFiltriAggiuntivi As String) As String
        Dim strSql As String = ""       'stringa della query, ritornata dalla funzione
        Dim strFiltroNegoziPL As String = ""
        Dim strFiltroNegoziOrdini As String = ""
        Dim strColorTaglia As String = ""
        Dim strFiltriColTgInnerOrdine As String = ""
        Dim dataOrdine As Date = Nothing
        Dim caratteri() As Char
        Dim chr As Char
        Dim strDataOrd As String = ""
        Dim strDataPL As String = ""
        Dim strSelectCar As String = ""
        Dim strAnno As String
        Dim strCollezioni As String
        Dim strTipoStampa As String
        Dim strGroupByOrd As String = ""

        If Negozi.Count Then
            'seleziono i negozi
            For Each strID As String In Negozi
                strFiltroNegoziOrdini += "OrdineT.IDNegozio = '" & Replace(strID, "'", "''") & "' OR "
                strFiltroNegoziPL += "IDNegozio = '" & Replace(strID, "'", "''") & "' OR "
            Next
            ' When DTa is set, both subqueries get an inclusive cut-off: orders on DataOrd and
            ' movements on Data. caricaReport binds @ADataOrd and @ADataPL under the same test.
            If DTa <> dataOrdine Then
                strDataOrd = "(OrdineT.DataOrd<=@ADataOrd) AND "
                strDataPL = "(Movimento.Data<=@ADataPL) AND "
            End If

            ' With DTa set and one store A, the order filter becomes ' WHERE
            ' (OrdineT.DataOrd<=@ADataOrd) AND  (OrdineT.IDNegozio = 'A')', and later conditions
            ' are appended after the closing parenthesis.
            strFiltroNegoziOrdini = " WHERE " & strDataOrd & " (" & strFiltroNegoziOrdini.Substring(0, strFiltroNegoziOrdini.Length - 4) & ")"
            strFiltroNegoziPL = " WHERE " & strDataPL & " (" & strFiltroNegoziPL.Substring(0, strFiltroNegoziPL.Length - 4) & ")"

            If strFiltriAggiuntivi <> "" Then
                strAnno = strFiltriAggiuntivi.Split(Char.Parse(";")).GetValue(0).ToString
                ' Year and collection are tested on Articolo columns in both subqueries, and each
                ' subquery joins Articolo for this. Only the last two year characters are
                ' compared.
                strFiltroNegoziOrdini = strFiltroNegoziOrdini & " AND (Articolo.Anno=N'" & Replace(strAnno.Substring(strAnno.Length - 2), "'", "''") & "')"
                strFiltroNegoziPL = strFiltroNegoziPL & " AND (Articolo.Anno=N'" & Replace(strAnno.Substring(strAnno.Length - 2), "'", "''") & "')"
                strCollezioni = strFiltriAggiuntivi.Split(Char.Parse(";")).GetValue(1).ToString
                caratteri = strCollezioni.ToCharArray
                For Each chr In caratteri
                    ' Each character of the second field is one collection code, and the codes are
                    ' ORed together. The same clause goes into both subqueries, and an empty field
                    ' makes Substring(4) throw.
                    strGroupByOrd &= " OR (Articolo.Collezione=N'" & Replace(chr.ToString, "'", "''") & "')"
                Next
                strFiltroNegoziOrdini &= " AND (" & strGroupByOrd.Substring(4) & ")"
                strFiltroNegoziPL &= " AND (" & strGroupByOrd.Substring(4) & ")"

                strTipoStampa = strFiltriAggiuntivi.Split(Char.Parse(";")).GetValue(2).ToString
                ' The third field chooses the ordering measure: Disponibilita, Venduto, or the
                ' zero-guarded percentage. An unknown value falls back to Disponibilita and shows
                ' an error message.
                Select Case strTipoStampa
                    Case "Disponibilita"
                        strSelectCar = ", SUM(TB.Disponibilita) "
                    Case "Venduto"
                        strSelectCar = ", SUM(TB.Venduto) "
                    Case "Percentuale"
                        strSelectCar = ", case SUM(TB.Disponibilita) when 0 THEN 0 else SUM(TB.Venduto)/SUM(TB.Disponibilita)*100 END "
                    Case Else
                        strSelectCar = ", SUM(TB.Disponibilita) "
                        frmMsgBox.MostraMessaggio("Errore nella selezione della stampa", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                End Select
                strSelectCar &= DirezioneOrdinamento(strFiltriAggiuntivi.Split(Char.Parse(";")).GetValue(3).ToString)
            End If

            ' Every kind other than PLVendutoFascia and PLVendutoArticolo groups by the real size
            ' and colour. Those kinds also put Articolo.Articolo before the chosen measure in
            ' ORDER BY.
            Select Case tipo
                Case "PLVendutoFascia"
                    strColorTaglia = "'-' as Taglia,'-' as Colore, "
                    strFiltriColTgInnerOrdine = ""
                Case "PLVendutoArticolo"
                    strColorTaglia = "'-' as Taglia,'-' as Colore, "
                    strFiltriColTgInnerOrdine = ""
                Case Else
                    strColorTaglia = "Articolo.Taglia, Articolo.Colore, "
                    strFiltriColTgInnerOrdine = "Articolo.Taglia, Articolo.Colore, "
                    strSelectCar = ", Articolo.Articolo" & strSelectCar
            End Select



            ' ValoreRimanenza here sums Movimento.Costo times quantity, while the STATVEND queries
            ' in caricaReport use Articolo.Costo. The percentage is exposed as the Percentuale
            ' column and may also be reused as the ordering measure.
            strSql = "SELECT Articolo.Articolo, Articolo.Descrizione AS DescArticolo, " & strColorTaglia & _
                     " TB.IDNegozio, Negozio.Descrizione AS DescNegozio, Articolo.Marchio, " & _
                     "tblMarchio.Descrizione AS DescMarchio, Articolo.Reparto, " & _
                     "tblReparto.Descrizione AS DescReparto, Articolo.Fascia, " & _
                     "tblFascia.Descrizione AS DescFascia, SUM(TB.Ordinato) AS TotOrdinato, " & _
                     "SUM(TB.PackingList) AS TotPackingList, SUM(TB.Carico) AS TotCarico, " & _
                     "SUM(TB.Scarico) AS TotScarico, SUM(TB.Disponibilita) AS TotDisponibilita, " & _
                     "SUM(TB.DisponibilitaCostoImponibile) AS " & _
                     "TotDisponibilitaCostoImponibile, SUM(TB.DisponibilitaCostoIvato) AS " & _
                     "TotDisponibilitaCostoIvato, SUM(TB.Venduto) AS TotVenduto, " & _
                     "SUM(TB.VendutoPrezzoIvato) AS TotVendutoPrezzoIvato, " & _
                     "SUM(TB.VendutoPrezzoImponibile) AS TotVendutoPrezzoImponibile, " & _
                     "SUM(TB.VendutoCostoImponibile) AS TotVendutoCostoImponibile, " & _
                     "SUM(TB.VendutoCostoIvato) AS TotVendutoCostoIvato, " & _
                     "SUM(TB.ValoreRimanenza) AS TotValoreRimanenza, case SUM(TB.Disponibilita) when 0 THEN 0 else SUM(TB.Venduto)/SUM(TB.Disponibilita)*100 " & _
                     "END as Percentuale FROM tblReparto RIGHT OUTER " & _
                     "JOIN tblMarchio RIGHT OUTER JOIN Negozio INNER JOIN " & _
                     "((SELECT OrdineT.IDNegozio, OrdineD.IDArticolo, SUM(OrdineD.Quantita) AS " & _
                     "Ordinato, 0 AS PackingList, 0 AS Carico, 0 AS Scarico, 0 AS Disponibilita, " & _
                     "0 AS DisponibilitaCostoImponibile, 0 AS DisponibilitaCostoIvato, 0 AS Venduto, " & _
                     "0 AS VendutoPrezzoIvato, 0 AS VendutoPrezzoImponibile, " & _
                     "0 AS VendutoCostoImponibile, 0 AS VendutoCostoIvato, " & _
                     "0 AS ValoreRimanenza FROM OrdineD LEFT OUTER JOIN OrdineT " & _
                     "ON OrdineD.IDOrdineT = OrdineT.IDOrdineT LEFT JOIN Articolo ON " & _
                     "OrdineD.IdArticolo=Articolo.IDArticolo " & strFiltroNegoziOrdini & "GROUP BY OrdineT.IDNegozio, " & _
                     "OrdineD.IDArticolo) UNION ALL ( SELECT IDNegozio, Movimento.IDArticolo, 0 AS " & _
                     "Ordinato, SUM(rptPackingList) AS PackingList, SUM(rptCarico) AS Carico, SUM(rptScarico) AS Scarico, SUM(rptDisponibilita) AS Disponibilita, " & _
                     "SUM(rptDisponibilitaCostoImponibile) AS " & _
                     "DisponibilitaCostoImponibile, " & _
                     " SUM(rptDisponibilitaCostoIvato) AS " & _
                     "DisponibilitaCostoIvato, SUM(rptVenduto) AS Venduto, SUM(rptVendutoPrezzoIvato) AS VendutoPrezzoIvato, " & _
                     "SUM(rptVendutoPrezzoImponibile) AS VendutoPrezzoImponibile, " & _
                     "SUM(rptVendutoCostoImponibile) AS VendutoCostoImponibile, " & _
                     "SUM(rptVendutoCostoIvato) AS VendutoCostoIvato, SUM(Movimento.Costo * Quantita) AS ValoreRimanenza" & _
                     " FROM Movimento LEFT JOIN Articolo ON Movimento.IdArticolo=Articolo.IDArticolo " & strFiltroNegoziPL & "GROUP BY IDNegozio, Movimento.IDArticolo)) AS TB" & _
                     " INNER JOIN Articolo ON TB.IDArticolo = Articolo.IDArticolo ON " & _
                     "Negozio.IDNegozio = TB.IDNegozio ON tblMarchio.Codice = Articolo.Marchio LEFT OUTER JOIN " & _
                     "tblFascia ON Articolo.Fascia = tblFascia.Codice ON tblReparto.Codice = Articolo.Reparto " & _
                     "GROUP BY TB.IDNegozio, Articolo.Articolo, Articolo.Descrizione, " & _
                     strFiltriColTgInnerOrdine & " Negozio.Descrizione, Articolo.Reparto, " & _
                     " tblReparto.Descrizione, Articolo.Marchio, tblMarchio.Descrizione, " & _
                     "Articolo.Fascia, tblFascia.Descrizione ORDER BY TB.IDNegozio, " & _
                     "Articolo.Marchio, Articolo.Reparto, Articolo.Fascia " & strSelectCar


            Return strSql
        Else
            frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Me.Close()
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Builds the receipt-line query. It takes every sale movement (TipoDocumento Scontrino) of the
    ''' selected stores, optionally bounded by DTda and DTa, and joins it to its receipt header and
    ''' article. The result has one row per movement with negated quantity, price and cost amounts,
    ''' ordered by store, till, date, receipt and article.
    ''' </summary>
    Private Function RitornaStringaSqlVenduto(ByVal strFiltriAggiuntivi As String) As String
        Dim strSql As String = ""
        Dim strSelectWhere As String = ""
        Dim strPeriodoDA As String = ""
        Dim strPeriodoA As String = ""
        Dim DateDataPeriodo As Date = Nothing

        If Negozi.Count Then
            'seleziono i negozi
            For Each strID As String In Negozi
                strSql += "Movimento.IDNegozio = '" & Replace(strID, "'", "''") & "' OR "
            Next

            ' Each date condition ends with AND, so the optional pieces can be placed before the
            ' store list. With both dates and store A the clause reads: WHERE
            ' (Movimento.TipoDocumento = N'Scontrino') AND (Movimento.Data>=@DAData) AND
            ' (Movimento.Data<=@AData) AND  (Movimento.IDNegozio = 'A').
            If DTda <> DateDataPeriodo Then strPeriodoDA = "(Movimento.Data>=@DAData) AND "
            If DTa <> DateDataPeriodo Then strPeriodoA = "(Movimento.Data<=@AData) AND "

            strSql = " WHERE (Movimento.TipoDocumento = N'Scontrino') AND " & strPeriodoDA & strPeriodoA & " (" & strSql.Substring(0, strSql.Length - 4) & ")"


            ' A movement of quantity -2 at price 10 and cost 6 gives Qta 2, QtaXPrezzo 20 and
            ' QtaXCosto 12.
            Return " SELECT ScontrinoT.IDNegozio, Negozio.Descrizione, " & _
                   "ScontrinoT.NumeroCassa, ScontrinoT.Data, ScontrinoT.IDScontrinoTServer, " & _
                   " Movimento.Quantita * - 1 AS Qta, Movimento.Prezzo * Movimento.Quantita * - 1 AS QtaXPrezzo, " & _
                   " Movimento.Costo * Movimento.Quantita * - 1 AS QtaXCosto, Articolo.Articolo, " & _
                   "Articolo.Taglia, Articolo.Colore, Articolo.Descrizione AS DescArticolo " & _
                   " FROM ScontrinoT INNER JOIN " & _
                   " Movimento ON ScontrinoT.IDScontrinoTServer = Movimento.CodiceDocumento INNER JOIN " & _
                   " Articolo ON Movimento.IDArticolo = Articolo.IDArticolo LEFT OUTER JOIN " & _
                   " Negozio ON Movimento.IDNegozio = Negozio.IDNegozio " & strSql & " ORDER BY IdNegozio, ScontrinoT.NumeroCassa, " & _
                   "ScontrinoT.Data, ScontrinoT.IDScontrinoTServer, Articolo.Articolo, Articolo.Taglia, Articolo.Colore"

        Else
            frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Me.Close()
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Maps the user's direction text to a fixed ORDER BY suffix. Trim and invariant upper-casing
    ''' make ' desc ' and 'Desc' give ' DESC' and 'asc' give ' ASC'. Anything else, including an
    ''' empty field, gives an empty string. Only these two literals can reach the SQL from this
    ''' field, and the leading space lets the result follow the measure expression directly.
    ''' </summary>
    Private Function DirezioneOrdinamento(ByVal strDirezione As String) As String
        Select Case strDirezione.Trim.ToUpperInvariant
            Case "DESC"
                Return " DESC"
            Case "ASC"
                Return " ASC"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Loads the report once the form is on screen, with precaricamento False so the viewer ends
    ''' visible. Windows Forms raises Shown only on a form's first display.
    ''' </summary>
    Private Sub frmStampa_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        caricaReport(False)
    End Sub
End Class
