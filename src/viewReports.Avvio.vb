Imports System.Data
Imports System.Data.Common
Imports CrystalDecisions.CrystalReports.Engine
Imports DorvoRio.fendalia.common
Imports DorvoRio.Manager

''' <summary>
''' The reports view: frmDorvoRio loads it by name and starts a report with avvia (or
''' avviaStampaSingolaBolla); caricaReport fills the data, loads the layout and shows it in
''' CrystalReportViewer1. The cover page data (Opzioni, NomeReport, the filters) live in COP, a
''' Copertina made anew for every report. The Shared members serve the report dialogs (frmStampa*):
''' year and season lists, the shop grid, the detail and grouping combos and their saved settings.
''' </summary>
Partial Public Class viewReports
    Inherits viewBase

    ' Cost type used by Ordinato/Caricato/Venduto when the dialog sends none: the weighted average cost.
    Private Const CMPORDINATOVENDUTO As String = "CMP"
    ''' <summary>
    ''' Name of the Stampe.xml section that caricaImpostazioniGenerali reads and
    ''' salvaImpostazioniGenerali writes, so both use the same keys.
    ''' </summary>
    Private Const SEZIONE_IMPOSTAZIONI As String = "impostazioniGenerali"

    ''' <summary>
    ''' Backing field of cmdRpt. Assigning cmdRpt through the property, not this field, is what
    ''' hands the pending query values to the command.
    ''' </summary>
    Private mCmdRpt As DbCommand
    ' Values of the SQL built by the builders of this piece; they go to the next cmdRpt.
    Private ReadOnly mParametriRpt As New List(Of DbParameter)
    ''' <summary>
    ''' The layout document now loaded, or Nothing. avviaStampaSingolaBolla sets its title after
    ''' loading, and viewReports_Disposed closes and disposes it.
    ''' </summary>
    Private myRpt As ReportDocument
    ''' <summary>
    ''' Read once, when the view is built. A default printer changed later in the session is not
    ''' seen by this view.
    ''' </summary>
    Private mstrStampanteDefault As String

    ''' <summary>
    ''' Set by avvia from the dialog's argument. It is kept here for the layout step, not for the
    ''' SQL builders below.
    ''' </summary>
    Private blnTipoPercentuale As Boolean
    Private blnNascondiImportoInVendutoNelPeriodo As Boolean
    Private blnNascondiValoreInVendutoNelPeriodo As Boolean
    Private blnVisualizzaDisponibilitaInVendutoNelPeriodo As Boolean
    ''' <summary>
    ''' Limit on the reference shop's best sellers in RitornaStringaSqlPiuVendutoPerNegozi. Zero or
    ''' less means no limit.
    ''' </summary>
    Private intNumeroMassimoRigaPerNegozio As Integer
    ''' <summary>
    ''' ID of the single delivery note chosen in avviaStampaSingolaBolla. It is kept with its sort
    ''' order and amount flag for caricaReport.
    ''' </summary>
    Private strIDDocumentoDiTrasporto As Integer
    Private strOrdinamentoDDT As String
    Private bStampaImportoDDT As Boolean

    ''' <summary>
    ''' Fills every shared list and the cover with empty objects, so NessunNegozio, CondizioneNegozi
    ''' and the cover code can run before the first avvia.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        mngFiltro = New FiltroManager
        COP = New Copertina
        NegoziClienti = New List(Of String)
        lstRaggruppamenti = New List(Of String)
        ' As in dlgReport, layouts print to the printer that is the default when the view is made.
        mstrStampanteDefault = New System.Drawing.Printing.PrinterSettings().PrinterName
    End Sub

#Region " Avvio "
    ''' <summary>
    ''' Starts report tipo with the dialog's choices (see frmDorvoRio.ComandiRibbon for the argument slots).
    ''' RaggruppaPer holds the groupings joined by "-", e.g. "Marchio-Reparto".
    ''' </summary>
    Public Sub avvia(ByVal tipo As String, ByVal Negozi As List(Of String), ByVal Anno As String, ByVal Stagione As String,
                     ByVal DTda As String, ByVal DTa As String, ByVal strFiltri As String, ByVal bTgColore As Boolean,
                     ByVal blnUsaFiltriGenerali As Boolean, ByVal strDettaglioFinoA As String, ByVal bnlStampaStagionale As Boolean,
                     ByVal DTdaPeriodo As String, ByVal DTaPeriodo As String, Optional ByVal intNumeroMassimoRigaPerNegozio As Integer = 0,
                     Optional ByVal blnTipoPercentuale As Boolean = False, Optional ByVal RaggruppaPer As String = "", Optional ByVal Ordinamento As String = "",
                     Optional ByVal blnNascondiImportoInVendutoNelPeriodo As Boolean = False, Optional ByVal blnNascondiValoreInVendutoNelPeriodo As Boolean = False,
                     Optional ByVal blnStampaSoloArticoliVendutiNelPeriodo As Boolean = False, Optional ByVal blnVisualizzaDisponibilitaInVendutoNelPeriodo As Boolean = False)
        ' Copies the dialog's choices into the view's state, which the SQL builders read. Strings
        ' that can arrive as Nothing become "". The builders test against "" and DataReport reads
        ' .Length, so Nothing would fail there.
        Me.tipo = tipo
        Me.NegoziClienti = If(Negozi, New List(Of String))
        Me.Anno = If(Anno, "")
        Me.Stagione = If(Stagione, "")
        Me.DTda = If(DTda, "")
        Me.DTa = If(DTa, "")
        Me.strFiltri = If(strFiltri, "")
        Me.bTgColore = bTgColore
        Me.blnUsaFiltriGenerali = blnUsaFiltriGenerali
        Me.strDettaglioFinoA = strDettaglioFinoA
        Me.bnlStampaStagionale = bnlStampaStagionale
        Me.DTdaPeriodo = If(DTdaPeriodo, "")
        Me.DTaPeriodo = If(DTaPeriodo, "")
        Me.intNumeroMassimoRigaPerNegozio = intNumeroMassimoRigaPerNegozio
        Me.blnTipoPercentuale = blnTipoPercentuale
        ' "Marchio-Reparto" gives the list {"Marchio", "Reparto"}. An empty or Nothing value gives
        ' an empty list, so GiacenzaNegozi orders by article only.
        Me.lstRaggruppamenti = If(String.IsNullOrEmpty(RaggruppaPer), New List(Of String), RaggruppaPer.Split("-"c).ToList)
        Me.strOrdinamento = Ordinamento
        Me.blnNascondiImportoInVendutoNelPeriodo = blnNascondiImportoInVendutoNelPeriodo
        Me.blnNascondiValoreInVendutoNelPeriodo = blnNascondiValoreInVendutoNelPeriodo
        Me.blnStampaSoloArticoliVendutiNelPeriodo = blnStampaSoloArticoliVendutiNelPeriodo
        Me.blnVisualizzaDisponibilitaInVendutoNelPeriodo = blnVisualizzaDisponibilitaInVendutoNelPeriodo
        ' ParametroRpt names each value @p plus the count of pending values. Clearing the list
        ' makes every new report start again at @p0 and drops any value left from an earlier run.
        mParametriRpt.Clear()
        caricaReport(False)
    End Sub

    ''' <summary>One delivery note (frmStampaBolla): tipo is BollaArticolo or BollaTaglia.</summary>
    Public Sub avviaStampaSingolaBolla(ByVal tipo As String, ByVal IDBolla As Integer, ByVal Ordinamento As String, ByVal Negozio As String,
                                       ByVal NumeroBolla As String, ByVal DataBolla As String, ByVal StampaImporto As Boolean)
        ' Reuses the general loading path for one note. Only the fields this report needs are set,
        ' and every other choice keeps its value from the last avvia.
        Me.tipo = tipo
        strIDDocumentoDiTrasporto = IDBolla
        strOrdinamentoDDT = Ordinamento
        bStampaImportoDDT = StampaImporto
        NegoziClienti = New List(Of String) From {Negozio}
        ' With the general filters off, the cover does not read Stampe.xml and
        ' CondizioneFiltriGenerali adds nothing. The note then prints whole, whatever the saved
        ' filters are.
        blnUsaFiltriGenerali = False
        mParametriRpt.Clear()
        caricaReport(False)
        ' Runs after caricaReport because that call sets the report name and the document. If the
        ' load did not produce a document, the title is skipped. The result reads as the report
        ' name, then " n. " and the number, " del " and the date, then " - " and the shop.
        If myRpt IsNot Nothing Then myRpt.SummaryInfo.ReportTitle = NomeReport & " n. " & NumeroBolla & " del " & DataBolla & " - " & Negozio
    End Sub

    ''' <summary>
    ''' Runs caricaReport with no report chosen while the view is hidden, so the layout engine is
    ''' loaded before the first real report; the viewer is left empty.
    ''' </summary>
    Public Sub precaricamento()
        ' An empty tipo matches no report, so caricaReport(True) only starts the engine. Clearing
        ' ReportSource makes sure nothing from this pass stays shown.
        tipo = ""
        caricaReport(True)
        CrystalReportViewer1.ReportSource = Nothing
    End Sub

    ''' <summary>The report shown is closed with the view, so the report engine does not keep its job.</summary>
    Private Sub viewReports_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Close comes before Dispose so the engine releases the report's job before the object
        ' goes.
        If myRpt IsNot Nothing Then
            myRpt.Close()
            myRpt.Dispose()
        End If
    End Sub

    ''' <summary>Paging keys forwarded by the main window.</summary>
    Public Sub viewReports_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Other keys are ignored. Each key maps one to one to a viewer paging call.
        Select Case e.KeyCode
            Case Keys.PageUp : CrystalReportViewer1.ShowPreviousPage()
            Case Keys.PageDown : CrystalReportViewer1.ShowNextPage()
            Case Keys.Home : CrystalReportViewer1.ShowFirstPage()
            Case Keys.End : CrystalReportViewer1.ShowLastPage()
        End Select
    End Sub
#End Region

#Region " Copertina "
    ''' <summary>
    ''' Opzioni, NomeReport and Negozi_Clienti read and write the current COP.
    ''' creazioneDatiComuniCopertina replaces COP with a new Copertina, so a value written through
    ''' these properties before that call is lost.
    ''' </summary>
    Private Property Opzioni() As String
        Get
            Return COP.Opzioni
        End Get
        Set(ByVal value As String)
            COP.Opzioni = value
        End Set
    End Property

    Private Property NomeReport() As String
        Get
            Return COP.NomeReport
        End Get
        Set(ByVal value As String)
            COP.NomeReport = value
        End Set
    End Property

    Private Property Negozi_Clienti() As String
        Get
            Return COP.Negozi_Clienti
        End Get
        Set(ByVal value As String)
            COP.Negozi_Clienti = value
        End Set
    End Property

    ''' <summary>
    ''' Passes the layout and its orientation to the cover, which sets its own parameters on the
    ''' layout.
    ''' </summary>
    Private Sub settaParametri(ByVal rpt As ReportDocument, ByVal verticale As Boolean)
        COP.settaParametri(rpt, verticale)
    End Sub

    ''' <summary>
    ''' A new cover for the report: the shops (or, with Clienti, the cards) chosen and, when the
    ''' report uses them, the general filters of Stampe.xml (section filtroStandard).
    ''' </summary>
    Private Sub creazioneDatiComuniCopertina(ByVal Clienti As Boolean)
        ' A fresh cover for each report, so no filter or option from the previous report shows on
        ' this one.
        COP = New Copertina
        ' With no shop or card chosen, Negozi keeps the empty value a new Copertina has.
        If NegoziClienti IsNot Nothing AndAlso NegoziClienti.Count > 0 Then
            If Clienti Then
                ' Card codes are shown as they are. Shop IDs are turned into "ID description" by
                ' DescrizioneNegozio, with one NegoziManager shared by the whole list.
                COP.Negozi = String.Join(", ", NegoziClienti.ToArray)
            Else
                Dim nm As New NegoziManager
                COP.Negozi = String.Join(", ", (From id In NegoziClienti Select DescrizioneNegozio(nm, id)).ToArray)
            End If
        End If
        ' Reports that don't use the general filters stop here, so their cover shows none.
        If Not blnUsaFiltriGenerali Then Exit Sub
        Try
            Dim xml As New XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
            ' Each key of section filtroStandard is read with "" as default, so a missing key
            ' leaves that cover line empty instead of failing.
            Dim f As Func(Of String, String) = Function(k) xml.GetNodeDefault("filtroStandard", k, "")
            COP.Marchio = f("Marchio") : COP.Famiglia = f("Famiglia") : COP.Gruppo = f("Gruppo") : COP.Fascia = f("Fascia")
            COP.Sesso = f("Sesso") : COP.Reparto = f("Reparto") : COP.Tipologia = f("Tipologia") : COP.Modello = f("Modello")
            COP.Colore = f("Colore") : COP.Taglia = f("Taglia") : COP.Articolo = f("Articolo") : COP.Ordine = f("Ordine")
            COP.Fornitore = f("Fornitore")
            ' Year and season are joined with a space, then trimmed. "24" with an empty season
            ' gives "24", and both empty give "".
            COP.Stagione = String.Join(" ", New String() {f("AnnoStagione"), f("Stagione")}).Trim
            ' The exclusions are copied only when AttivaEsclusioni is "true", in any letter case.
            ' Otherwise the cover keeps them empty even if they are stored.
            If f("AttivaEsclusioni").ToLower = "true" Then
                COP.EscludiMarchio = f("EscludiMarchio") : COP.EscludiFamiglia = f("EscludiFamiglia") : COP.EscludiGruppo = f("EscludiGruppo")
                COP.EscludiFascia = f("EscludiFascia") : COP.EscludiSesso = f("EscludiSesso") : COP.EscludiReparto = f("EscludiReparto")
                COP.EscludiTipologia = f("EscludiTipologia") : COP.EscludiColore = f("EscludiColore") : COP.EscludiTaglia = f("EscludiTaglia")
                COP.EscludiModello = f("EscludiModello")
            End If
        Catch ex As Exception
            ' A read error is logged and the report still runs. The cover keeps whatever was set
            ' before the failure.
            MyLog.SystemError("viewReport", "Errore nella lettura dei filtri per la copertina", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Any failure in reading the shop, such as an unknown ID, falls back to the bare ID. The cover
    ''' and column headings then still get a value.
    ''' </summary>
    Private Shared Function DescrizioneNegozio(ByVal nm As NegoziManager, ByVal IDNegozio As String) As String
        Try
            Return IDNegozio & " " & nm.leggiNegozio(IDNegozio).Descrizione
        Catch ex As Exception
            Return IDNegozio
        End Try
    End Function

    ''' <summary>The shops' names of the stock-in-shops layout (up to 10 columns) and its detail level.</summary>
    Private Sub settaParametriGiacenzeNegozi(ByVal rpt As ReportDocument)
        ' The layout has exactly ten shop parameters, and all ten must be given a value. With
        ' three shops, Negozio4 to Negozio10 get "". Shops past the tenth get no heading.
        Dim nm As New NegoziManager
        For i As Integer = 1 To 10
            rpt.SetParameterValue("Negozio" & i, If(i <= NegoziClienti.Count, DescrizioneNegozio(nm, NegoziClienti(i - 1)), ""))
        Next
        ' Lower case, so the layout can compare the detail level without caring how the dialog
        ' wrote it.
        rpt.SetParameterValue("Dettaglio", LCase(strDettaglioFinoA))
    End Sub

    ''' <summary>
    ''' The delivery note's heading: the logo, when CFGManager.FileLogo exists (the query then
    ''' returns it), takes the place of the sender's name and address lines.
    ''' </summary>
    Public Shared Sub FormattaIntestazioneBolla(ByVal rpt As ReportDocument)
        ' Reads FileLogo on each call, so changing the logo file affects the next note printed.
        Dim conLogo As Boolean = IO.File.Exists(CFGManager.FileLogo)
        ' The logo and the sender lines are switched by opposite values, so exactly one of the two
        ' shows.
        rpt.ReportDefinition.ReportObjects.Item("logo1").ObjectFormat.EnableSuppress = Not conLogo
        For Each campo As String In New String() {"RagioneSociale1", "Indirizzo1", "Paese1"}
            rpt.ReportDefinition.ReportObjects.Item(campo).ObjectFormat.EnableSuppress = conLogo
        Next
    End Sub

    ''' <summary>A date sent as yyyyMMdd[ HH:mm:ss] or as a short date, as text for the cover.</summary>
    Private Function FormattaData(ByVal data As String) As String
        ' Reads the date as a start of day. Only the date part reaches the cover, so a time in the
        ' input is dropped.
        Return DataReport(data, False).ToShortDateString
    End Function

    ''' <summary>The report's data, tab separated, into CFGManager.EsportaRecorsetStampaInTxtNomeFile.</summary>
    Private Sub EsportaDsInUnFileTXT(ByVal ds As DataSet)
        ' With no configured name, the file is tipo + ".txt" in the program's folder, one per
        ' report kind. Each export overwrites the last.
        Dim nomeFile As String = CFGManager.EsportaRecorsetStampaInTxtNomeFile
        If String.IsNullOrEmpty(nomeFile) Then nomeFile = IO.Path.Combine(Application.StartupPath, tipo & ".txt")
        Try
            Using sw As New IO.StreamWriter(nomeFile, False, System.Text.Encoding.Default)
                ' Every table gets a header line with its column names, then one line per row.
                ' DBNull is written as an empty field.
                For Each t As DataTable In ds.Tables
                    sw.WriteLine(String.Join(vbTab, (From c As DataColumn In t.Columns Select c.ColumnName).ToArray))
                    For Each r As DataRow In t.Rows
                        sw.WriteLine(String.Join(vbTab, (From v In r.ItemArray Select If(v Is DBNull.Value, "", v.ToString)).ToArray))
                    Next
                Next
            End Using
        Catch ex As Exception
            ' An export failure is only logged, so the report is still shown.
            MyLog.SystemError("viewReport", "Errore nell'esportazione della stampa nel file " & nomeFile, ex)
        End Try
    End Sub
#End Region

#Region " Supporto alle query "
    ''' <summary>
    ''' The setter moves every pending value made by ParametroRpt onto the new command, then empties
    ''' the list. So the SQL must be built completely before this property is assigned. Values added
    ''' after that wait for the next command.
    ''' </summary>
    Private Property cmdRpt() As DbCommand
        Get
            Return mCmdRpt
        End Get
        Set(ByVal value As DbCommand)
            mCmdRpt = value
            For Each par As DbParameter In mParametriRpt
                value.Parameters.Add(par)
            Next
            mParametriRpt.Clear()
        End Set
    End Property

    ''' <summary>Adds a value for the report's query and returns its parameter name.</summary>
    Private Function ParametroRpt(ByVal valore As Object) As String
        ' The name comes from the count of pending values: the third call since the last clear
        ' returns "@p2". Date and Integer values keep their type, and everything else, year and
        ' season strings included, goes as text of length 255.
        Dim nome As String = "@p" & mParametriRpt.Count
        Dim tipoDato As MyCastDB.tipiDati = MyCastDB.tipiDati.Testo
        If TypeOf valore Is Date Then tipoDato = MyCastDB.tipiDati.Data
        If TypeOf valore Is Integer Then tipoDato = MyCastDB.tipiDati.Intero
        Dim par As DbParameter = MyCastDB.NuovoParametro(nome, tipoDato, 255)
        par.Value = valore
        mParametriRpt.Add(par)
        Return nome
    End Function

    ''' <summary>
    ''' A string whose first eight characters are digits goes to Functions.StringToData, which is
    ''' told to read a time when the string is longer than eight characters. Any other string goes
    ''' to Date.Parse. An empty string can't be handled here, so callers test for "" first.
    ''' </summary>
    Private Shared Function DataReport(ByVal data As String, ByVal fineGiornata As Boolean) As Date
        Dim d As Date
        If data.Length >= 8 AndAlso IsNumeric(data.Substring(0, 8)) Then
            d = Functions.StringToData(data, data.Length > 8)
        Else
            d = Date.Parse(data)
        End If
        ' As an upper bound, a date with no time becomes the last second of that day (midnight
        ' plus one day minus one second), so the whole day is included. A date that has a time is
        ' kept as it is.
        Return If(fineGiornata AndAlso d.TimeOfDay = TimeSpan.Zero, d.AddDays(1).AddSeconds(-1), d)
    End Function

    Private Function CondizioneNegozi(ByVal campo As String) As String
        Return campo & " IN (" & String.Join(", ", (From n In NegoziClienti Select ParametroRpt(n)).ToArray) & ")"
    End Function

    ' Date bounds on campo; the cover tells them.
    Private Function CondizioniPeriodo(ByVal campo As String, ByVal da As String, ByVal a As String) As String
        ' Returns " AND campo >= @pN", " AND campo <= @pM", both, or "" when both bounds are
        ' empty. The upper bound goes through fineGiornata so it covers its whole day. The cover's
        ' Opzioni text is also set here.
        Dim s As String = ""
        If da <> "" Then
            s &= " AND " & campo & " >= " & ParametroRpt(DataReport(da, False))
            If Opzioni <> "" Then Opzioni = vbCrLf
            Opzioni = "Stampa dalla data " & FormattaData(da) & " "
        End If
        If a <> "" Then
            s &= " AND " & campo & " <= " & ParametroRpt(DataReport(a, True))
            If Opzioni <> "" Then Opzioni = vbCrLf
            Opzioni = "Stampa fino alla data " & FormattaData(a) & " "
        End If
        Return s
    End Function

    ' colonnaAnno: the season's year (a transfer keeps it in AnnoStagione, its Anno being the year its number runs in).
    Private Function CondizioneStagione(ByVal tabella As String, ByVal anno As String, ByVal stagione As String, Optional ByVal colonnaAnno As String = "Anno") As String
        ' Filters only when both year and season are given. With tabella "OrdineT", anno "24" and
        ' stagione "A", it returns " AND OrdineT.Anno = @p0 AND OrdineT.Stagione = @p1" when
        ' nothing is pending.
        If anno = "" OrElse stagione = "" Then Return ""
        If Opzioni <> "" Then Opzioni = vbCrLf
        Opzioni = "Stampa per la stagione " & anno & stagione
        Return " AND " & tabella & "." & colonnaAnno & " = " & ParametroRpt(anno) & " AND " & tabella & ".Stagione = " & ParametroRpt(stagione)
    End Function

    ''' <summary>
    ''' The saved standard filter is built by FiltroManager on table Articolo. So every query that
    ''' uses it must join Articolo under that name.
    ''' </summary>
    Private Function CondizioneFiltriGenerali() As String
        If Not blnUsaFiltriGenerali Then Return ""
        Dim f As String = mngFiltro.RitornaStringaSql(False, "Standard", "Articolo")
        Return If(f = "", "", " AND " & f)
    End Function

    ''' <summary>
    ''' LEFT joins, so an article whose class code has no row in a description table still appears,
    ''' with a NULL description.
    ''' </summary>
    Private Const JOIN_DESCRIZIONI As String = " LEFT OUTER JOIN tblMarchio ON Articolo.Marchio = tblMarchio.Codice LEFT OUTER JOIN tblReparto ON Articolo.Reparto = tblReparto.Codice" &
        " LEFT OUTER JOIN tblGruppo ON Articolo.Gruppo = tblGruppo.Codice LEFT OUTER JOIN tblFamiglia ON Articolo.Famiglia = tblFamiglia.Codice" &
        " LEFT OUTER JOIN tblFascia ON Articolo.Fascia = tblFascia.Codice "
    ''' <summary>
    ''' Each class code is paired with an alias the layouts read, such as DescMarchio.
    ''' GruppoArticolo strips these aliases to reuse the same list in GROUP BY.
    ''' </summary>
    Private Const COLONNE_DESCRIZIONI As String = "Articolo.Marchio, tblMarchio.Descrizione AS DescMarchio, Articolo.Reparto, tblReparto.Descrizione AS DescReparto, " &
        "Articolo.Gruppo, tblGruppo.Descrizione AS DescGruppo, Articolo.Famiglia, tblFamiglia.Descrizione AS DescFamiglia, Articolo.Fascia, tblFascia.Descrizione AS DescFascia"

    ''' <summary>The article's columns: code, description, classes with their descriptions, size and colour (or "-").</summary>
    Private Function ColonneArticolo(ByVal conTagliaColore As Boolean) As String
        ' Without size and colour, the constants '-' keep the Taglia and Colore columns in the
        ' result, so one layout fits both detail levels.
        Return "Articolo.Articolo, Articolo.Descrizione AS DescArticolo, " & COLONNE_DESCRIZIONI &
            If(conTagliaColore, ", Articolo.Taglia, Articolo.Colore", ", '-' AS Taglia, '-' AS Colore")
    End Function

    Private Function GruppoArticolo(ByVal conTagliaColore As Boolean) As String
        ' Removes every " AS alias", so "tblMarchio.Descrizione AS DescMarchio" becomes
        ' "tblMarchio.Descrizione". The GROUP BY then matches ColonneArticolo's expressions one
        ' for one. Size and colour are added only when ColonneArticolo selects the real columns;
        ' the '-' constants need no grouping.
        Return "Articolo.Articolo, Articolo.Descrizione, " & System.Text.RegularExpressions.Regex.Replace(COLONNE_DESCRIZIONI, " AS \w+", "") &
            If(conTagliaColore, ", Articolo.Taglia, Articolo.Colore", "")
    End Function

    Private Function OrdineArticolo() As String
        ' "Codice" sorts by code, then description. Any other value, empty included, sorts by
        ' description first.
        Return If(strOrdinamento = "Codice", "Articolo.Articolo, Articolo.Descrizione", "Articolo.Descrizione, Articolo.Articolo")
    End Function

    ''' <summary>
    ''' When no shop is chosen, the user is told and the current view is unloaded. Callers then
    ''' return "" as their SQL.
    ''' </summary>
    Private Function NessunNegozio() As Boolean
        If NegoziClienti.Count > 0 Then Return False
        frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        frmDorvoRio.objCurrentView.UnloadObjectView()
        Return True
    End Function
#End Region

#Region " Query dei report "
    ''' <summary>Sold items per shop in the period; strFiltri holds the minimum stock the layout marks.</summary>
    Private Function RitornaStringaSqlArticoliVenduti(ByVal strFiltriAggiuntivi As String, ByRef scortaMinima As Integer) As String
        ' The first field of strFiltri, before any ";", goes into scortaMinima. If it is not a
        ' number, TryParse leaves 0.
        If NessunNegozio() Then Return ""
        Integer.TryParse(strFiltriAggiuntivi.Split(";"c)(0), scortaMinima)
        ' Only the start bound goes into periodo, and periodo is used inside each CASE. Sales
        ' count only from DTda, while the end bound in WHERE limits everything. Disponibilita
        ' therefore sums all quantities up to DTa. periodo is built once, so its one parameter
        ' serves every CASE that repeats it.
        Dim periodo As String = CondizioniPeriodo("Movimento.Data", DTda, "")
        Dim fine As String = If(DTa = "", "", " AND Movimento.Data <= " & ParametroRpt(DataReport(DTa, True)))
        ' HAVING drops articles with no sales in the period, even when they have stock.
        Return "SELECT Negozio.IDNegozio, Negozio.Descrizione AS DescNegozio, " & ColonneArticolo(True) & ", " &
            "SUM(CASE WHEN 1 = 1" & periodo & " THEN Movimento.rptVenduto ELSE 0 END) AS Venduto, " &
            "SUM(CASE WHEN 1 = 1" & periodo & " THEN Movimento.rptVendutoPrezzoImponibile ELSE 0 END) AS VendutoPrezzoImponibile, " &
            "SUM(CASE WHEN 1 = 1" & periodo & " THEN Movimento.rptVendutoCostoImponibile ELSE 0 END) AS VendutoCostoImponibile, " &
            "SUM(Movimento.Quantita) AS Disponibilita " &
            "FROM Movimento INNER JOIN Articolo ON Movimento.IDArticolo = Articolo.IDArticolo INNER JOIN Negozio ON Movimento.IDNegozio = Negozio.IDNegozio" & JOIN_DESCRIZIONI &
            "WHERE " & CondizioneNegozi("Movimento.IDNegozio") & fine & CondizioneFiltriGenerali() &
            " GROUP BY Negozio.IDNegozio, Negozio.Descrizione, " & GruppoArticolo(True) &
            " HAVING SUM(CASE WHEN 1 = 1" & periodo & " THEN Movimento.rptVenduto ELSE 0 END) <> 0" &
            " ORDER BY Negozio.IDNegozio, Articolo.Marchio, " & OrdineArticolo() & ", Articolo.Taglia, Articolo.Colore"
    End Function

    ''' <summary>
    ''' Delivery notes of the shops; strFiltri is "number;year;grouping;as sender;causale". The
    ''' grouping (bolla, destinazione, destinatario) goes back to the layout.
    ''' </summary>
    Private Function RitornaStringaSqlBolleNegozio(ByVal strFiltriAggiuntivi As String, ByRef strRaggruppaPer As String) As String
        ' Padding with ";;;;" makes sure five fields exist. "12" becomes {"12", "", "", "", ""},
        ' so reading campi(4) can't fail.
        If NessunNegozio() Then Return ""
        Dim campi As String() = (strFiltriAggiuntivi & ";;;;").Split(";"c)
        If campi(2) <> "" Then strRaggruppaPer = campi(2)
        ' "true" in the fourth field selects notes by sending shop. Anything else selects them by
        ' receiving shop.
        Dim comeMittente As Boolean = campi(3).ToLower = "true"
        ' AnnoStagione is the column compared, because a transfer's Anno is the year its number
        ' runs in.
        Dim where As String = "WHERE " & CondizioneNegozi(If(comeMittente, "TrasferimentoT.IDNegozio", "TrasferimentoT.IDNegozioDestinazione")) &
            CondizioneStagione("TrasferimentoT", Anno, Stagione, "AnnoStagione") & CondizioniPeriodo("TrasferimentoT.DataTrasferimentoNegozio", DTda, DTa) & CondizioneFiltriGenerali()
        ' A note number alone can match notes of several years. The year field narrows it when
        ' given, and is converted with CInt, so it must be a whole number.
        If campi(0) <> "" Then
            where &= " AND TrasferimentoT.NumeroTrasferimentoNegozio = " & ParametroRpt(campi(0))
            If campi(1) <> "" Then where &= " AND YEAR(TrasferimentoT.DataTrasferimentoNegozio) = " & ParametroRpt(CInt(campi(1)))
            If Opzioni <> "" Then Opzioni = vbCrLf
            Opzioni = "Stampa la bolla " & campi(0) & If(campi(1) <> "", "/" & campi(1), "")
        End If
        If campi(4) <> "" Then where &= " AND TrasferimentoT.Causale = " & ParametroRpt(campi(4))
        ' The GROUP BY list holds every non-aggregated expression of the SELECT, by its parts.
        ' Quantity and amount are then summed per article line of each note.
        Dim testata As String = "TrasferimentoT.IDTrasferimentoTServer, TrasferimentoT.NumeroTrasferimentoNegozio, TrasferimentoT.DataTrasferimentoNegozio, " &
            "TrasferimentoT.IDNegozio, TrasferimentoT.DescrizioneMittente, TrasferimentoT.IDNegozioDestinazione, TrasferimentoT.DescrizioneDestinazione, " &
            "TrasferimentoT.RagSocialeDestinatario, tblCausaleBolle.Descrizione, TrasferimentoT.Causale, Articolo.Articolo, Articolo.Descrizione, Articolo.Taglia, Articolo.Colore, Articolo.Anno, Articolo.Stagione"
        ' When a causale has no description in tblCausaleBolle, ISNULL shows its code instead.
        Return "SELECT TrasferimentoT.IDTrasferimentoTServer, TrasferimentoT.NumeroTrasferimentoNegozio AS Numero, TrasferimentoT.DataTrasferimentoNegozio AS Data, " &
            "TrasferimentoT.IDNegozio, TrasferimentoT.DescrizioneMittente AS Negozio, TrasferimentoT.IDNegozioDestinazione, TrasferimentoT.DescrizioneDestinazione AS NegozioDestinazione, " &
            "TrasferimentoT.RagSocialeDestinatario, ISNULL(tblCausaleBolle.Descrizione, TrasferimentoT.Causale) AS Causale, Articolo.Articolo, Articolo.Descrizione AS DescArticolo, " &
            "Articolo.Taglia, Articolo.Colore, Articolo.Anno + Articolo.Stagione AS Stagione, SUM(TrasferimentoD.Quantita) AS Quantita, SUM(TrasferimentoD.Importo) AS Importo " &
            "FROM TrasferimentoT INNER JOIN TrasferimentoD ON TrasferimentoD.IDTrasferimentoTServer = TrasferimentoT.IDTrasferimentoTServer " &
            "INNER JOIN Articolo ON TrasferimentoD.IDArticolo = Articolo.IDArticolo LEFT OUTER JOIN tblCausaleBolle ON TrasferimentoT.Causale = tblCausaleBolle.Codice " &
            where & " GROUP BY " & testata & " ORDER BY " &
            If(strRaggruppaPer = "destinazione", "TrasferimentoT.IDNegozioDestinazione, ", If(strRaggruppaPer = "destinatario", "TrasferimentoT.RagSocialeDestinatario, ", "")) &
            "TrasferimentoT.DataTrasferimentoNegozio, TrasferimentoT.NumeroTrasferimentoNegozio, Articolo.Articolo, Articolo.Taglia, Articolo.Colore"
    End Function

    ''' <summary>Stock at the date DTa, one column per shop (at most 10); strFiltri "True" keeps articles at zero.</summary>
    Private Function RitornaStringaSqlGiacenzaNegozi(ByVal strFiltriAggiuntivi As String) As String
        ' Boolean.TryParse accepts "True" in any letter case. Any other text, empty included,
        ' leaves False, and only articles with stock are kept.
        Dim conZero As Boolean
        Boolean.TryParse(strFiltriAggiuntivi, conZero)
        Dim colonne As String = ""
        ' Always ten columns, Giacenza1 to Giacenza10, so the layout's fields exist. A slot with
        ' no shop is the constant 0. The order of NegoziClienti decides which column is which
        ' shop, matching settaParametriGiacenzeNegozi.
        For i As Integer = 0 To 9
            colonne &= If(i < NegoziClienti.Count, "SUM(CASE WHEN Movimento.IDNegozio = " & ParametroRpt(NegoziClienti(i)) & " THEN Movimento.Quantita ELSE 0 END)", "0") & " AS Giacenza" & (i + 1) & ", "
        Next
        If Opzioni <> "" Then Opzioni = vbCrLf
        Opzioni = If(conZero, "Stampa anche gli articoli a giacenza zero", "Stampa solo gli articoli con giacenza")
        ' Only the end bound DTa is applied, so every movement up to that day is summed: this
        ' gives the stock at the date. Totale sums all chosen shops, those past the tenth
        ' included.
        Return "SELECT " & ColonneArticolo(bTgColore) & ", " & colonne & "SUM(Movimento.Quantita) AS Totale " &
            "FROM Movimento INNER JOIN Articolo ON Movimento.IDArticolo = Articolo.IDArticolo" & JOIN_DESCRIZIONI &
            "WHERE " & CondizioneNegozi("Movimento.IDNegozio") & CondizioniPeriodo("Movimento.Data", "", DTa) & CondizioneFiltriGenerali() &
            " GROUP BY " & GruppoArticolo(bTgColore) & If(conZero, "", " HAVING SUM(Movimento.Quantita) <> 0") &
            " ORDER BY " & String.Join(", ", (From g In lstRaggruppamenti Where g <> "" Select "Articolo." & g).ToArray) & If(lstRaggruppamenti.Any(Function(g) g <> ""), ", ", "") &
            OrdineArticolo() & If(bTgColore, ", Articolo.Taglia, Articolo.Colore", "")
    End Function

    ''' <summary>Ordered and loaded per shop; strFiltri is "sort column;DESC" (Ordinato, PL or Differenza).</summary>
    Private Function RitornaStringaSqlOrdinatoCaricato(ByVal strFiltriAggiuntivi As String) As String
        ' Padding with ";" makes sure campi(1) exists, even for an empty strFiltri.
        If NessunNegozio() Then Return ""
        Dim campi As String() = (strFiltriAggiuntivi & ";").Split(";"c)
        ' Size and colour detail depends on tipo alone, not on bTgColore.
        Dim taglia As Boolean = tipo = "OrdinatoCaricatoTaglia"
        Dim ordine As String
        ' The sort column is the first field. Unknown or empty values sort by ordered quantity,
        ' and "DESC" in any case reverses the order.
        Select Case campi(0)
            Case "PL" : ordine = "SUM(TB.PackingList)"
            Case "Differenza" : ordine = "SUM(TB.Ordinato - TB.PackingList)"
            Case Else : ordine = "SUM(TB.Ordinato)"
        End Select
        If campi(1).Trim.ToUpper = "DESC" Then ordine &= " DESC"
        ' Each side gets its own shop, season and date conditions. So every helper here is called
        ' twice and makes its own parameters.
        Dim whereOrd As String = "WHERE " & CondizioneNegozi("OrdineT.IDNegozio") & CondizioneStagione("OrdineT", Anno, Stagione) & CondizioniPeriodo("OrdineT.DataOrd", DTda, DTa)
        Dim wherePL As String = "WHERE Movimento.TipoDocumento IN ('PackingList', 'PackingListBL') AND " & CondizioneNegozi("Movimento.IDNegozio") &
            CondizioneStagione("Movimento", Anno, Stagione) & CondizioniPeriodo("Movimento.Data", DTda, DTa)
        ' UNION ALL joins order lines (ordered, 0 loaded) with packing list movements (0 ordered,
        ' loaded). Summing per shop and article gives both totals on one row. Mancante is their
        ' difference, for example ordered 10 and loaded 7 give 3.
        Return "SELECT TB.IDNegozio, Negozio.Descrizione AS DescNegozio, " & ColonneArticolo(taglia) & ", " &
            "SUM(TB.Ordinato) AS TotOrdinato, SUM(TB.PackingList) AS TotCaricato, SUM(TB.Ordinato - TB.PackingList) AS Mancante " &
            "FROM (SELECT OrdineT.IDNegozio, OrdineD.IDArticolo, OrdineD.Quantita AS Ordinato, 0 AS PackingList FROM OrdineD INNER JOIN OrdineT ON OrdineD.IDOrdineT = OrdineT.IDOrdineT " & whereOrd &
            " UNION ALL SELECT Movimento.IDNegozio, Movimento.IDArticolo, 0, Movimento.rptPackingList FROM Movimento " & wherePL & ") AS TB " &
            "INNER JOIN Articolo ON TB.IDArticolo = Articolo.IDArticolo INNER JOIN Negozio ON TB.IDNegozio = Negozio.IDNegozio" & JOIN_DESCRIZIONI &
            "WHERE 1 = 1" & CondizioneFiltriGenerali() &
            " GROUP BY TB.IDNegozio, Negozio.Descrizione, " & GruppoArticolo(taglia) &
            " ORDER BY TB.IDNegozio, Articolo.Marchio, Articolo.Reparto, Articolo.Fascia, " & ordine
    End Function

    ''' <summary>
    ''' Best sellers compared between shops; strFiltri is "minimum sold;sort;descending;reference
    ''' shop". The reference shop's figures sort the articles, and at most intNumeroMassimoRigaPerNegozio
    ''' of its best sellers are shown when a limit is given.
    ''' </summary>
    Private Function RitornaStringaSqlPiuVendutoPerNegozi(ByVal strFiltriAggiuntivi As String) As String
        ' Padding gives at least four fields. TryParse leaves 0 for the threshold and False for
        ' descending when a field is not valid.
        Dim campi As String() = (strFiltriAggiuntivi & ";;;").Split(";"c)
        Dim soglia As Integer
        Dim decrescente As Boolean
        Integer.TryParse(campi(0), soglia)
        Boolean.TryParse(campi(2), decrescente)
        Dim rif As String = campi(3)
        ' As in ArticoliVenduti, only the start bound sits inside the CASE, and the end bound DTa
        ' goes in WHERE through fine.
        Dim periodo As String = CondizioniPeriodo("Movimento.Data", DTda, "")
        Dim fine As String = If(DTa = "", "", " AND Movimento.Data <= " & ParametroRpt(DataReport(DTa, True)))
        Dim venduto As String = "SUM(CASE WHEN 1 = 1" & periodo & " THEN Movimento.rptVenduto ELSE 0 END)"
        ' pVenduto divides sales by availability. A total of 0 or less is replaced by 1 to avoid
        ' dividing by zero, so pVenduto then equals the sales figure.
        Dim colonneValori As String = venduto & " AS Venduto, SUM(Movimento.rptDisponibilita) AS Disponibilita, " &
            venduto & " / (CASE WHEN SUM(Movimento.rptDisponibilita) <= 0 THEN 1 ELSE SUM(Movimento.rptDisponibilita) END) AS pVenduto"
        Dim chiave As String = "Articolo.Articolo" & If(bTgColore, ", Articolo.Taglia, Articolo.Colore", "")
        ' The reference shop's figures per article key, size and colour included when bTgColore is
        ' set. The outer query joins them to every shop's row of the same article.
        Dim riferimento As String = "(SELECT " & chiave & ", " & colonneValori & " FROM Movimento INNER JOIN Articolo ON Movimento.IDArticolo = Articolo.IDArticolo " &
            "WHERE Movimento.IDNegozio = " & ParametroRpt(rif) & fine & " GROUP BY " & chiave & ") AS Rif"
        Dim limite As String = ""
        ' With a limit and a reference shop, only the reference shop's TOP N articles by period
        ' sales stay. The limit applies to every shop. rif is made a parameter again here, as its
        ' own value.
        If intNumeroMassimoRigaPerNegozio > 0 AndAlso rif <> "" Then
            limite = " AND Articolo.Articolo IN (SELECT TOP (" & intNumeroMassimoRigaPerNegozio & ") Articolo.Articolo FROM Movimento INNER JOIN Articolo ON Movimento.IDArticolo = Articolo.IDArticolo " &
                "WHERE Movimento.IDNegozio = " & ParametroRpt(rif) & fine & " GROUP BY Articolo.Articolo ORDER BY " & venduto & " DESC)"
        End If
        ' "disponibilita" and "pvenduto" select those columns. Any other value sorts by Venduto.
        Dim ordine As String = If(campi(1) = "disponibilita", "Disponibilita", If(campi(1) = "pvenduto", "pVenduto", "Venduto"))
        If Opzioni <> "" Then Opzioni = vbCrLf
        Opzioni = "Stampa ordinata per " & ordine & If(decrescente, " decrescente", "") & If(rif <> "", " del negozio " & rif, "")
        ' MAX only lifts the reference values into the grouped row, since they are the same for
        ' every row of one article. ISNULL turns articles unknown to the reference shop into 0.
        Return "SELECT Negozio.IDNegozio, Negozio.Descrizione AS DescNegozio, Negozio.Citta, " & ColonneArticolo(bTgColore) & ", " & colonneValori &
            ", ISNULL(MAX(Rif.Venduto), 0) AS VendutoRif, ISNULL(MAX(Rif.Disponibilita), 0) AS DisponibilitaRif, ISNULL(MAX(Rif.pVenduto), 0) AS pVendutoRif " &
            "FROM Movimento INNER JOIN Articolo ON Movimento.IDArticolo = Articolo.IDArticolo INNER JOIN Negozio ON Movimento.IDNegozio = Negozio.IDNegozio" & JOIN_DESCRIZIONI &
            "LEFT OUTER JOIN " & riferimento & " ON Rif.Articolo = Articolo.Articolo" & If(bTgColore, " AND Rif.Taglia = Articolo.Taglia AND Rif.Colore = Articolo.Colore", "") &
            " WHERE " & CondizioneNegozi("Movimento.IDNegozio") & fine & limite & CondizioneFiltriGenerali() &
            " GROUP BY Negozio.IDNegozio, Negozio.Descrizione, Negozio.Citta, " & GruppoArticolo(bTgColore) &
            If(soglia > 0, " HAVING " & venduto & " >= " & soglia, "") &
            " ORDER BY ISNULL(MAX(Rif." & ordine & "), 0)" & If(decrescente, " DESC", "") & ", " & OrdineArticolo() & ", Negozio.IDNegozio"
    End Function

    ''' <summary>The shops' situation in the season or period: loaded, unloaded, sold and available; strFiltri "True" sums all shops together.</summary>
    Private Function RitornaStringaSqlRiepilogoNegozi(ByVal strFiltriAggiuntivi As String) As String
        ' "True" in the first field makes one summary of all shops. The shop columns become empty
        ' constants and leave GROUP BY and ORDER BY, so each article gets one row.
        Dim riepilogativa As Boolean
        Boolean.TryParse(strFiltriAggiuntivi.Split(";"c)(0), riepilogativa)
        Dim negozio As String = If(riepilogativa, "'' AS IDNegozio, '' AS DescNegozio", "Negozio.IDNegozio, Negozio.Descrizione AS DescNegozio")
        Return "SELECT " & negozio & ", " & ColonneArticolo(bTgColore) & ", " &
            "SUM(Movimento.rptPackingList) AS PackingList, SUM(Movimento.rptCarico) AS Carico, SUM(Movimento.rptScarico) AS Scarico, " &
            "SUM(Movimento.rptVenduto) AS Venduto, SUM(Movimento.rptVendutoPrezzoImponibile) AS VendutoPrezzoImponibile, " &
            "SUM(Movimento.rptDisponibilita) AS Disponibilita, SUM(Movimento.rptDisponibilitaCostoImponibile) AS DisponibilitaCostoImponibile " &
            "FROM Movimento INNER JOIN Articolo ON Movimento.IDArticolo = Articolo.IDArticolo INNER JOIN Negozio ON Movimento.IDNegozio = Negozio.IDNegozio" & JOIN_DESCRIZIONI &
            "WHERE " & CondizioneNegozi("Movimento.IDNegozio") & CondizioneStagione("Movimento", Anno, Stagione) & CondizioniPeriodo("Movimento.Data", DTda, DTa) & CondizioneFiltriGenerali() &
            " GROUP BY " & If(riepilogativa, "", "Negozio.IDNegozio, Negozio.Descrizione, ") & GruppoArticolo(bTgColore) &
            " ORDER BY " & If(riepilogativa, "", "Negozio.IDNegozio, ") & OrdineArticolo() & If(bTgColore, ", Articolo.Taglia, Articolo.Colore", "")
    End Function

    ''' <summary>
    ''' The movements of the shops in the period; strFiltri flags which kinds ("sales;returns;gifts;
    ''' packing lists;loads;unloads;adjustments;by date;order"); no flag set means all. bPerData
    ''' (by date) goes back to the layout.
    ''' </summary>
    Private Function RitornaStringaSqlStoricoMovimenti(ByVal strFiltriAggiuntivi As String, ByRef bPerData As Boolean) As String
        If NessunNegozio() Then Return ""
        ' Padding gives at least nine fields, indexes 0 to 8, so flag(7) and the rest can always
        ' be read.
        Dim campi As String() = (strFiltriAggiuntivi & ";;;;;;;;").Split(";"c)
        Dim flag As Func(Of Integer, Boolean) = Function(i) campi(i).ToLower = "true"
        ' The by-date flag is returned ByRef, so the caller can tell the layout which order it
        ' gets.
        bPerData = flag(7)
        Dim tipi As New List(Of String)
        ' Sales are receipt unloads whose causale is not OMG. ISNULL makes a receipt with no
        ' causale count as a sale. OMG receipts are counted only by flag 2.
        If flag(0) Then tipi.Add("(Movimento.TipoDocumento = 'Scontrino' AND Movimento.TipoMovimento = 'Scarico' AND ISNULL(Movimento.Causale, '') <> 'OMG')")
        If flag(1) Then tipi.Add("(Movimento.TipoDocumento = 'Scontrino' AND Movimento.TipoMovimento = 'Carico')")
        If flag(2) Then tipi.Add("(Movimento.TipoDocumento = 'Scontrino' AND Movimento.Causale = 'OMG')")
        If flag(3) Then tipi.Add("Movimento.TipoDocumento IN ('PackingList', 'PackingListBL')")
        If flag(4) Then tipi.Add("(Movimento.TipoDocumento = 'Bolla' AND Movimento.TipoMovimento = 'Carico')")
        If flag(5) Then tipi.Add("(Movimento.TipoDocumento = 'Bolla' AND Movimento.TipoMovimento = 'Scarico')")
        If flag(6) Then tipi.Add("Movimento.TipoDocumento = 'Rettifica'")
        ' Every chosen kind adds an OR term. With no flag set, tipi is empty and no kind filter is
        ' added, so all movements come back.
        Return "SELECT Negozio.IDNegozio, Negozio.Descrizione AS DescNegozio, Movimento.Data, Movimento.TipoDocumento, Movimento.TipoMovimento, Movimento.CodiceDocumento, " &
            "Movimento.Causale, " & ColonneArticolo(True) & ", Articolo.Anno + Articolo.Stagione AS Stagione, Movimento.Quantita, Movimento.Costo, Movimento.Prezzo " &
            "FROM Movimento INNER JOIN Articolo ON Movimento.IDArticolo = Articolo.IDArticolo INNER JOIN Negozio ON Movimento.IDNegozio = Negozio.IDNegozio" & JOIN_DESCRIZIONI &
            "WHERE " & CondizioneNegozi("Movimento.IDNegozio") & CondizioniPeriodo("Movimento.Data", DTda, DTa) & CondizioneFiltriGenerali() &
            If(tipi.Count > 0, " AND (" & String.Join(" OR ", tipi.ToArray) & ")", "") &
            " ORDER BY Negozio.IDNegozio, " & If(bPerData, "Movimento.Data, Articolo.Articolo", "Articolo.Marchio, Articolo.Articolo, Movimento.Data") & ", Articolo.Taglia, Articolo.Colore"
    End Function

    ''' <summary>
    ''' Sold in the first season (Anno, Stagione, DTda..DTa) against the second (Anno2, Stagione2,
    ''' DTdaPeriodo..DTaPeriodo), per shop and article; continuative articles are taken whatever
    ''' their season (Includi), left out (Escludi) or treated as the others (Ignora).
    ''' </summary>
    Private Function RitornaStringaSqlVendutoComparativa(ByVal Anno2 As String, ByVal Stagione2 As String, ByVal bRaggruppaSconto As Boolean,
                                                         ByVal eContinuativi As frmStampaVendutoComparativa.ContinuativiStampaVendutoComparativa) As String
        ' An article counts as continuative when its Continuativo field is not NULL and not empty.
        Dim continuativo As String = "ISNULL(Articolo.Continuativo, '') <> ''"
        Dim condizione As Func(Of String, String, String, String, String) =
            Function(a, s, da, fino)
                ' "1 = 1" is the condition when no season is given. With Includi, continuative
                ' articles are ORed in, and the date bounds are then ANDed to the whole bracket,
                ' so they limit continuative articles too.
                Dim c As String = "1 = 1"
                If a <> "" AndAlso s <> "" Then c = "Movimento.Anno = " & ParametroRpt(a) & " AND Movimento.Stagione = " & ParametroRpt(s)
                If eContinuativi = frmStampaVendutoComparativa.ContinuativiStampaVendutoComparativa.Includi Then c = "(" & c & " OR " & continuativo & ")"
                If da <> "" Then c &= " AND Movimento.Data >= " & ParametroRpt(DataReport(da, False))
                If fino <> "" Then c &= " AND Movimento.Data <= " & ParametroRpt(DataReport(fino, True))
                Return c
            End Function
        ' Each call makes its own parameters. Each result is then repeated in two CASE and one
        ' HAVING expression without adding more.
        Dim s1 As String = condizione(Anno, Stagione, DTda, DTa)
        Dim s2 As String = condizione(Anno2, Stagione2, DTdaPeriodo, DTaPeriodo)
        ' Discount as a whole percent of the article's list price. With decimal prices, selling at
        ' 70 against 100 gives 30. A list price of 0 or less gives 0.
        Dim sconto As String = "CASE WHEN Articolo.Prezzo > 0 THEN ROUND((1 - Movimento.Prezzo / Articolo.Prezzo) * 100, 0) ELSE 0 END"
        ' With discount grouping, the discount expression is also in GROUP BY, so each discount
        ' level of an article is its own row. Otherwise the column is the constant 0.
        Return "SELECT Negozio.IDNegozio, Negozio.Descrizione AS DescNegozio, " & ColonneArticolo(bTgColore) & If(bRaggruppaSconto, ", " & sconto & " AS Sconto", ", 0 AS Sconto") & ", " &
            "SUM(CASE WHEN " & s1 & " THEN Movimento.rptVenduto ELSE 0 END) AS Venduto1, SUM(CASE WHEN " & s1 & " THEN Movimento.rptVendutoPrezzoImponibile ELSE 0 END) AS Importo1, " &
            "SUM(CASE WHEN " & s2 & " THEN Movimento.rptVenduto ELSE 0 END) AS Venduto2, SUM(CASE WHEN " & s2 & " THEN Movimento.rptVendutoPrezzoImponibile ELSE 0 END) AS Importo2 " &
            "FROM Movimento INNER JOIN Articolo ON Movimento.IDArticolo = Articolo.IDArticolo INNER JOIN Negozio ON Movimento.IDNegozio = Negozio.IDNegozio" & JOIN_DESCRIZIONI &
            "WHERE " & CondizioneNegozi("Movimento.IDNegozio") & CondizioneFiltriGenerali() &
            If(eContinuativi = frmStampaVendutoComparativa.ContinuativiStampaVendutoComparativa.Escludi, " AND NOT " & continuativo, "") &
            " GROUP BY Negozio.IDNegozio, Negozio.Descrizione, " & GruppoArticolo(bTgColore) & If(bRaggruppaSconto, ", " & sconto, "") &
            " HAVING SUM(CASE WHEN " & s1 & " THEN Movimento.rptVenduto ELSE 0 END) <> 0 OR SUM(CASE WHEN " & s2 & " THEN Movimento.rptVenduto ELSE 0 END) <> 0" &
            " ORDER BY Negozio.IDNegozio, " & OrdineArticolo() & If(bTgColore, ", Articolo.Taglia, Articolo.Colore", "")
    End Function
#End Region

#Region " Supporto alle finestre di richiesta stampa "
    Private Shared Function CaricaDataSet(ByVal strSql As String, Optional ByVal TipiDocumento As List(Of String) = Nothing) As DataSet
        Dim ds As New DataSet
        Dim cmd As DbCommand = MyCastDB.NuovoCommand(strSql, SQLDatabase.getDefaultOpenConnection)
        If TipiDocumento IsNot Nothing Then
            For i As Integer = 0 To TipiDocumento.Count - 1
                cmd.Parameters.Add(MyCastDB.NuovoParametro("@t" & i, MyCastDB.tipiDati.Testo, 50))
                cmd.Parameters("@t" & i).Value = TipiDocumento(i)
            Next
        End If
        Using da As DbDataAdapter = MyCastDB.NuovoDataAdapter(cmd)
            da.Fill(ds)
        End Using
        Return ds
    End Function

    Public Shared Function caricaAnniDaMovimenti() As DataSet
        ' Empty and NULL years are left out, and the years come newest first.
        Return CaricaDataSet("SELECT DISTINCT Anno FROM Movimento WHERE ISNULL(Anno, '') <> '' ORDER BY Anno DESC")
    End Function

    Public Shared Function caricaStagioniDaMovimenti() As DataSet
        Return CaricaDataSet("SELECT DISTINCT Stagione FROM Movimento WHERE ISNULL(Stagione, '') <> '' ORDER BY Stagione")
    End Function

    ''' <summary>Year and season pairs of the movements, e.g. "24A"; TipiDocumento (or Nothing for all) limits the kinds of document.</summary>
    Public Shared Function caricaAnnoStagioneDaMovimenti(ByVal TipiDocumento As List(Of String)) As DataSet
        ' Nothing or an empty list means every kind of document. Otherwise the names @t0, @t1, ...
        ' written here must match the ones CaricaDataSet binds from the same list.
        Dim tipi As String = ""
        If TipiDocumento IsNot Nothing AndAlso TipiDocumento.Count > 0 Then
            tipi = " AND TipoDocumento IN (" & String.Join(", ", (From i In Enumerable.Range(0, TipiDocumento.Count) Select "@t" & i).ToArray) & ")"
        End If
        ' Anno + Stagione is the key the combo shows, for example "24" and "A" give "24A". The
        ' parts are returned too.
        Return CaricaDataSet("SELECT DISTINCT Anno + Stagione AS AnnoStagione, Anno, Stagione FROM Movimento WHERE ISNULL(Anno, '') <> '' AND ISNULL(Stagione, '') <> ''" & tipi &
                             " ORDER BY Anno DESC, Stagione", TipiDocumento)
    End Function

    Public Shared Function caricaAnniDaOrdinato() As DataSet
        Return CaricaDataSet("SELECT DISTINCT Anno FROM OrdineT WHERE ISNULL(Anno, '') <> '' ORDER BY Anno DESC")
    End Function

    Public Shared Function caricaStagioniDaOrdinato() As DataSet
        Return CaricaDataSet("SELECT DISTINCT Stagione FROM OrdineT WHERE ISNULL(Stagione, '') <> '' ORDER BY Stagione")
    End Function

    Public Shared Function caricaAnnoStagioneDaOrdinato() As DataSet
        ' The same pairs as from the movements, but taken from the order headers, without a
        ' document type filter.
        Return CaricaDataSet("SELECT DISTINCT Anno + Stagione AS AnnoStagione, Anno, Stagione FROM OrdineT WHERE ISNULL(Anno, '') <> '' AND ISNULL(Stagione, '') <> '' ORDER BY Anno DESC, Stagione")
    End Function

    ''' <summary>The shops a report may choose: all of them at the head office, else this shop; the ones chosen last time are ticked.</summary>
    Public Shared Sub CaricaNegozi(ByVal grdNegozi As Janus.Windows.GridEX.GridEX)
        Dim objNegozi As New NegoziManager
        Dim lista As List(Of NegoziManager.Negozio)
        ' Only when both the mode and the shop ID are "SERVER", in any case, does the dialog list
        ' every shop. Otherwise it gets the single configured shop.
        If CFGManager.Modalita.ToUpper = "SERVER" AndAlso CFGManager.IDNegozio.ToUpper = "SERVER" Then
            lista = objNegozi.ListaNegozi(False, False)
        Else
            lista = New List(Of NegoziManager.Negozio) From {objNegozi.leggiNegozio(CFGManager.IDNegozio)}
        End If
        grdNegozi.DataSource = lista
        ' The last selection is restored only when the grid has rows, so the Negozio column lookup
        ' is never done on an empty grid.
        If grdNegozi.GetRows.Length > 0 Then
            objNegozi.ImpostaSelezionatiSuGriglia(grdNegozi, grdNegozi.CurrentTable.Columns("Negozio").Index)
        End If
    End Sub

    ''' <summary>Detail levels: [Card], Negozio, [Data], Marchio, [Fascia], Reparto, Gruppo, Famiglia, Articolo.</summary>
    Public Shared Sub caricaComboDettaglio(ByVal cmb As Janus.Windows.EditControls.UIComboBox, ByVal SenzaFascia As Boolean, ByVal ConCard As Boolean, ByVal ConData As Boolean)
        ' The combo is cleared first, so calling it again doesn't duplicate items. Each level is
        ' both the text and the value.
        cmb.Items.Clear()
        For Each livello As String In LivelliDettaglio(SenzaFascia, ConCard, ConData)
            cmb.Items.Add(livello, livello)
        Next
    End Sub

    ''' <summary>
    ''' The order runs from the widest level to the finest. controllaRaggruppamentiDettaglio
    ''' compares positions in this list, so new levels must go at their place in this order.
    ''' </summary>
    Private Shared Function LivelliDettaglio(ByVal SenzaFascia As Boolean, ByVal ConCard As Boolean, ByVal ConData As Boolean) As List(Of String)
        Dim l As New List(Of String)
        If ConCard Then l.Add("Card")
        l.Add("Negozio")
        If ConData Then l.Add("Data")
        l.Add("Marchio")
        If Not SenzaFascia Then l.Add("Fascia")
        l.AddRange(New String() {"Reparto", "Gruppo", "Famiglia", "Articolo"})
        Return l
    End Function

    ''' <summary>The groupings a report offers, as codes with their captions.</summary>
    Public Shared Sub caricaComboRaggruppamenti(ByVal ccb As Janus.Windows.GridEX.EditControls.CheckedComboBox, ByVal SenzaFascia As Boolean, ByVal ConData As Boolean)
        Dim t As New DataTable
        t.Columns.Add("Codice", GetType(String))
        t.Columns.Add("Descrizione", GetType(String))
        For Each livello As String In LivelliDettaglio(SenzaFascia, False, ConData)
            ' Shop and article are detail levels but not groupings, so they are skipped. Only
            ' Fascia gets a caption other than its code.
            If livello <> "Negozio" AndAlso livello <> "Articolo" Then t.Rows.Add(livello, If(livello = "Fascia", "Fascia età", livello))
        Next
        ccb.DropDownDataSource = t
    End Sub

    ''' <summary>The ticked groupings joined by "-"; RaggruppaPer stays when the combo has none to give.</summary>
    Public Shared Function leggiComboRaggruppamenti(ByVal ccb As Janus.Windows.GridEX.EditControls.CheckedComboBox, ByVal RaggruppaPer As String) As String
        ' With no checked values available, the argument given comes back unchanged.
        If ccb.CheckedValues Is Nothing Then Return RaggruppaPer
        Return String.Join("-", ccb.CheckedValues)
    End Function

    ''' <summary>A grouping on a level below the detail chosen can't show: the user is told.</summary>
    Public Shared Sub controllaRaggruppamentiDettaglio(ByVal RaggruppaPer As String, ByVal DettaglioFinoA As String)
        ' The full list is always used, whatever the dialog offers, so positions compare the same
        ' way for every dialog.
        Dim livelli As List(Of String) = LivelliDettaglio(False, True, True)
        Dim dettaglio As Integer = livelli.IndexOf(DettaglioFinoA)
        If dettaglio < 0 OrElse String.IsNullOrEmpty(RaggruppaPer) Then Exit Sub
        ' With detail "Reparto" (position 5) and groupings "Marchio-Gruppo", Gruppo (position 6)
        ' is listed. A grouping not in the list has position -1 and is never listed, and an
        ' unknown detail level returns with no message.
        Dim esclusi As String() = (From g In RaggruppaPer.Split("-"c) Where livelli.IndexOf(g) > dettaglio).ToArray
        If esclusi.Length > 0 Then
            frmMsgBox.MostraMessaggio("Con il dettaglio fino a " & DettaglioFinoA & " non verranno visualizzati i raggruppamenti per " & String.Join(", ", esclusi) & ".",
                                      frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        End If
    End Sub

    ''' <summary>
    ''' The settings the report dialogs share (Stampe.xml, section impostazioniGenerali): sort,
    ''' groupings, cost type and analysis; an argument keeps its value while nothing is saved.
    ''' </summary>
    Public Shared Sub caricaImpostazioniGenerali(ByRef Ordinamento As String, Optional ByRef RaggruppaPer As String = Nothing,
                                                 Optional ByRef TipoCosto As String = Nothing, Optional ByRef TipoAnalisi As String = Nothing)
        Try
            Dim xml As New XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
            ' Each value is replaced by the saved one. When nothing is saved, the default is the
            ' incoming value, or else "Codice", "", the weighted average cost or "".
            Ordinamento = xml.GetNodeDefault(SEZIONE_IMPOSTAZIONI, "Ordinamento", If(Ordinamento, "Codice"))
            RaggruppaPer = xml.GetNodeDefault(SEZIONE_IMPOSTAZIONI, "RaggruppaPer", If(RaggruppaPer, ""))
            TipoCosto = xml.GetNodeDefault(SEZIONE_IMPOSTAZIONI, "TipoCosto", If(TipoCosto, CMPORDINATOVENDUTO))
            TipoAnalisi = xml.GetNodeDefault(SEZIONE_IMPOSTAZIONI, "TipoAnalisi", If(TipoAnalisi, ""))
        Catch ex As Exception
            ' On a read error, the arguments already read keep their new value and the others keep
            ' what the caller passed.
            MyLog.SystemError("viewReport", "Errore nel caricamento delle impostazioni da Stampe.xml ", ex)
        End Try
    End Sub

    Public Shared Sub salvaImpostazioniGenerali(ByVal Ordinamento As String, Optional ByVal RaggruppaPer As String = Nothing,
                                                Optional ByVal TipoCosto As String = Nothing, Optional ByVal TipoAnalisi As String = Nothing)
        Try
            Dim xml As New XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
            ' The sort is always written. A setting passed as Nothing is not written, so its saved
            ' value stays.
            xml.SetNodeValue(SEZIONE_IMPOSTAZIONI, "Ordinamento", Ordinamento)
            If RaggruppaPer IsNot Nothing Then xml.SetNodeValue(SEZIONE_IMPOSTAZIONI, "RaggruppaPer", RaggruppaPer)
            If TipoCosto IsNot Nothing Then xml.SetNodeValue(SEZIONE_IMPOSTAZIONI, "TipoCosto", TipoCosto)
            If TipoAnalisi IsNot Nothing Then xml.SetNodeValue(SEZIONE_IMPOSTAZIONI, "TipoAnalisi", TipoAnalisi)
        Catch ex As Exception
            ' A save error is only logged, and the dialog goes on.
            MyLog.SystemError("viewReport", "Errore nel salvataggio delle impostazioni su Stampe.xml ", ex)
        End Try
    End Sub
#End Region

End Class
