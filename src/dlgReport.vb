' A dialog that hosts a Crystal Reports viewer and loads either an invoice report or a
' delivery-note report into it. Each load method gets a SQL query, fills a DataSet table named
' "comando" through an adapter, binds it to a freshly loaded .rpt file, sets its parameters and
' only then swaps it into the viewer. rilasciaReport closes and disposes the previous report at
' that point. The constructor captures the working directory and the default printer name. Every
' report loaded gets that printer, and the directory is restored whenever the form is deactivated.
' Errors are shown through frmMsgBox and not passed back to the caller.
Option Explicit On
Imports DorvoRio.Manager

Public Class dlgReport
    ''' <summary>
    ''' Working directory captured in the constructor and restored on every Deactivate; the relative
    ''' .\Reports paths in the load methods resolve against the current directory.
    ''' </summary>
    Private strOriginalPath As String
    ''' <summary>
    ''' Command behind the most recently loaded report; each load method replaces it with a new
    ''' command on the default open connection.
    ''' </summary>
    Private cmdRpt As System.Data.Common.DbCommand
    ''' <summary>
    ''' Default printer name, read once in the constructor and assigned to each report's
    ''' PrintOptions before its data is filled.
    ''' </summary>
    Private mstrStampanteDefault As String

    ''' <summary>
    ''' Hides the form, drops any report currently shown and refreshes the viewer, which leaves it
    ''' with no report source.
    ''' </summary>
    Public Sub precaricamento()
        Visible = False
        rilasciaReport()
        CrystalReportViewer1.RefreshReport()
    End Sub

    ''' <summary>
    ''' Detaches the viewer's source before closing and disposing the old document, so the viewer
    ''' never points at a disposed report. TryCast yields Nothing when the source is empty or not a
    ''' ReportDocument; then only the detach happens.
    ''' </summary>
    Private Sub rilasciaReport()
        Dim old As CrystalDecisions.CrystalReports.Engine.ReportDocument = TryCast(CrystalReportViewer1.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
        CrystalReportViewer1.ReportSource = Nothing
        If old IsNot Nothing Then
            old.Close()
            old.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Builds the text of the "listaIVA" parameter: one line per distinct exempt or plafond VAT
    ''' code used by the invoice header or its detail lines, each ending in CRLF. Returns an empty
    ''' string when nothing matches, and on any error shows the error message and returns what was
    ''' read so far.
    ''' </summary>
    Private Function getDescrizioneIva(ByVal IdFattura As Integer) As String
        Dim listaIVA As String = ""
        Dim rs As System.Data.Common.DbDataReader = Nothing
        ' The first SELECT takes the VAT codes of the detail lines and the second the header's
        ' code; both inner-join to codes flagged exempt or plafond, so other codes drop out. UNION
        ' ALL keeps duplicates and GROUP BY DescIva collapses them: a header and three lines
        ' sharing one exempt code give a single row. If des_iva is NULL the concatenation is NULL,
        ' and COALESCE falls back to the raw code.
        Dim cmd As System.Data.Common.DbCommand = MyCastDB.NuovoCommand(" Select DescIva from (  SELECT coalesce(EsentiIvaD.des_iva,FatturaD.IVA) AS DescIva " & _
                 "FROM FatturaT INNER JOIN FatturaD ON FatturaT.IDFatturaTServer = FatturaD.IDFatturaTServer " & _
                 "INNER JOIN (SELECT cod_iva, cod_iva + ' - ' + des_iva AS des_iva FROM tblIva AS tblIva_1 WHERE (flg_iva_esente = 1) OR (flg_plafond = 1)) AS EsentiIvaD " & _
                 "ON FatturaD.IVA = EsentiIvaD.cod_iva WHERE (FatturaT.IDFatturaTServer = " & IdFattura & ")    " & _
                 "UNION ALL  " & _
                 "SELECT Coalesce(EsentiIvaT.des_iva,FatturaT.IVA) AS DescIva FROM FatturaT " & _
                 "INNER JOIN (SELECT cod_iva, cod_iva + ' - ' + des_iva AS des_iva FROM tblIva WHERE (flg_iva_esente = 1) OR (flg_plafond = 1)) AS EsentiIvaT " & _
                 "ON FatturaT.IVA = EsentiIvaT.cod_iva WHERE (FatturaT.IDFatturaTServer = " & IdFattura & ") " & _
                 " ) as tb  Group by DescIva ")

        Try
            ' A separate connection, opened here and disposed at End Using, independent of the
            ' report's own command.
            Using CN As System.Data.Common.DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection
                cmd.Connection = CN
                rs = cmd.ExecuteReader
                'legge per create la lista
                If rs.HasRows Then
                    While rs.Read
                        ' Empty values are skipped; each kept value gets its own CRLF, so two rows
                        ' give two lines including a trailing CRLF.
                        If rs.Item(0) <> "" Then listaIVA &= rs.Item(0) & vbCrLf
                    End While

                End If
            End Using
        Catch ex As Exception
            frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            ' Runs on every path, including after an error; rs is still Nothing if the command
            ' failed before a reader was returned.
            If Not rs Is Nothing Then
                If Not rs.IsClosed Then rs.Close()
            End If
        End Try

        Return listaIVA
    End Function

    ''' <summary>
    ''' Fills rptFattura.rpt for one invoice. tipo chooses the query: SCONTRINO joins ScontrinoT for
    ''' the origin document numbers, and every other type joins TrasferimentoT. Both selects expose
    ''' the same column names (NumDocOrigine, NumCassa, DataDocOrigine, NoteCliente, Composizione),
    ''' so the one report file binds either result.
    ''' </summary>
    Public Sub caricaReportFattura(ByVal IdFattura As Integer, ByVal tipo As Manager.Fattura.FatturaManager.TipoDocumento)
        Try
            Dim rpt As CrystalDecisions.CrystalReports.Engine.ReportDocument
            Dim adp As System.Data.Common.DbDataAdapter

            Try
                ' In both queries Sconto is text. When Sconto is 0 but price times quantity
                ' differs from Importo, it shows the per-unit difference with a euro sign, e.g.
                ' price 10, Qta 2, Importo 18 gives (20-18)/2 = 1.00. Otherwise it shows Sconto
                ' with a percent sign, formatted by str to width 8 and 2 decimals. The ScontrinoT
                ' subquery excludes rows whose Stato ends in EL or AN.
                Dim strsql As String = Nothing
                'seleziono la fattra
                If tipo = Manager.Fattura.FatturaManager.TipoDocumento.SCONTRINO Then
                    'stampa le fatture
                    strsql = "SELECT  FatturaT.IDFatturaTServer, FatturaT.IDCliente AS ID,FatturaT.Numero, FatturaT.Data, Societa.RagioneSociale, Societa.Note AS NoteSocieta, " & _
                        "Societa.PIva, ISNULL(Societa.CodiceFiscale,'') AS CodiceFiscale, Societa.CapitaleSociale, Societa.IscrizioneRegistro, Societa.Indirizzo, " & _
                        "Societa.CAP + ' ' + Societa.Citta + ' (' + Societa.Provincia + ') ' + Societa.Paese AS Paese, Negozio.Descrizione AS Negozio, Negozio.Indirizzo AS IndirizzoNegozio, " & _
                        "Negozio.CAP + ' '+ Negozio.Citta + ' ('+ Negozio.Provincia +') ' +  Negozio.Paese AS PaeseNegozio, " & _
                        "FatturaT.IDClienteFatt AS IDCliente, FatturaT.RagioneSociale AS RagSocCliente, FatturaT.Indirizzo AS IndirizzoCliente, " & _
                        "FatturaT.CAP + ' ' + FatturaT.Citta + ' (' + FatturaT.Provincia + ') ' + FatturaT.Paese AS PaeseCliente, FatturaT.Telefono AS TelefonoCliente, FatturaT.PIVA AS PIVACliente, " & _
                        "FatturaT.CF AS CFCliente, FatturaT.TotImporto, FatturaT.TotImponibile, FatturaT.TotImposta, FatturaT.TotQta, ISNULL(FatturaT.TipoPagamento,'Pagato') AS TipoPagamento, FatturaT.DocOrigineIDDocClient, FatturaT.Note, " & _
                        "ISNULL(Articolo.Articolo,'') AS Articolo, ISNULL(Articolo.Taglia,'') AS Taglia, ISNULL(Articolo.Colore,'') AS Colore, " & _
                        "FatturaD.Descrizione, FatturaD.Sequenza, FatturaD.PrezzoAnagrafica AS Prezzo, " & _
                        " case when (FatturaD.PrezzoAnagrafica * FatturaD.Qta <>FatturaD.Importo AND FatturaD.Sconto=0) THEN " & _
                        " str(((FatturaD.PrezzoAnagrafica * FatturaD.Qta) - FatturaD.Importo)/FatturaD.Qta,8,2) + ' €' ELSE str(FatturaD.Sconto,8,2) + ' %' END as Sconto, " & _
                        " ISNULL(FatturaT.IVA,'') AS IVAT, FatturaD.IVA AS IVAD, " & _
                        "FatturaD.Qta, FatturaD.Importo, FatturaD.Imponibile, FatturaD.ValoreIva, FatturaD.Note AS NoteD, " & _
                        "FatturaD.DocOrigineIDTClient, ISNULL(FatturaD.DocOrigineTipo, FatturaT.DocOrigineTipo) AS DocOrigineTipo, FatturaD.IDNegozioOrigine, " & _
                        "coalesce(ScontrinoT.NumeroScontrinoCassa,0) AS NumDocOrigine, ScontrinoT.NumeroCassa AS NumCassa, ScontrinoT.Data AS DataDocOrigine, " & _
                        "Negozio.Descrizione AS Negozio, Negozio.Citta AS CittaNegozio "
                    ' NoteCliente comes from Cliente.Note1 only when StampaNote1InFattura is set;
                    ' otherwise it is a constant empty string, so the column exists in either
                    ' case.
                    strsql &= If(Manager.CFGManager.StampaNote1InFattura, ", ISNULL(Cliente.Note1,'') AS NoteCliente ", ", '' AS NoteCliente ")
                    strsql &= " , AppComposizione.Descrizione as Composizione " & _
                            " FROM FatturaT INNER JOIN  FatturaD ON " & _
                            "FatturaT.IDFatturaTServer = FatturaD.IDFatturaTServer LEFT OUTER JOIN " & _
                            " Articolo ON FatturaD.IDArticolo = Articolo.IDArticolo INNER JOIN " & _
                            " Cliente AS Societa ON FatturaT.IDCliente = Societa.IDCliente LEFT OUTER JOIN " & _
                            " Cliente ON FatturaT.IDClienteFatt = Cliente.IDCliente LEFT OUTER JOIN " & _
                            " Negozio ON FatturaD.IDNegozioOrigine = Negozio.IDNegozio LEFT OUTER JOIN " & _
                            " (SELECT * FROM ScontrinoT WHERE Stato NOT LIKE '%EL' AND Stato NOT LIKE '%AN') AS ScontrinoT ON " & _
                            "FatturaD.DocOrigineIDTClient = ScontrinoT.IDScontrinoTClient AND " & _
                            "FatturaD.IDNegozioOrigine = ScontrinoT.IDNegozio " & _
                             " LEFT JOIN DesVar as AppComposizione on Articolo.Composizione=AppComposizione.Codice and AppComposizione.Chiave='COM' " & _
                            " WHERE(FatturaT.IDFatturaTServer = " & IdFattura & ") " & _
                            " ORDER BY FatturaD.Sequenza"
                Else
                    'stampa i saldi
                    strsql = "SELECT  FatturaT.IDFatturaTServer, FatturaT.IDCliente AS ID,FatturaT.Numero, FatturaT.Data, Societa.RagioneSociale, Societa.Note AS NoteSocieta, " & _
                    "Societa.PIva, ISNULL(Societa.CodiceFiscale,'') AS CodiceFiscale, Societa.CapitaleSociale, Societa.IscrizioneRegistro, Societa.Indirizzo, " & _
                        "Societa.CAP + ' ' + Societa.Citta + ' (' + Societa.Provincia + ') ' + Societa.Paese AS Paese, Negozio.Descrizione AS Negozio, Negozio.Indirizzo AS IndirizzoNegozio, " & _
                        "Negozio.CAP + ' '+ Negozio.Citta + ' ('+ Negozio.Provincia +') ' +  Negozio.Paese AS PaeseNegozio, " & _
                        "FatturaT.IDClienteFatt AS IDCliente, FatturaT.RagioneSociale AS RagSocCliente, FatturaT.Indirizzo AS IndirizzoCliente, " & _
                        "FatturaT.CAP + ' ' + FatturaT.Citta + ' (' + FatturaT.Provincia + ') ' + FatturaT.Paese AS PaeseCliente, FatturaT.Telefono AS TelefonoCliente, FatturaT.PIVA AS PIVACliente, " & _
                        "FatturaT.CF AS CFCliente, FatturaT.TotImporto, FatturaT.TotImponibile, FatturaT.TotImposta, FatturaT.TotQta,  " & _
                        "ISNULL(FatturaT.TipoPagamento, N'') AS TipoPagamento, FatturaT.DocOrigineIDDocClient, FatturaT.Note, ISNULL(Articolo.Articolo,'') AS Articolo, " & _
                        "ISNULL(Articolo.Taglia,'') AS Taglia, ISNULL(Articolo.Colore,'') AS Colore,  FatturaD.Descrizione, FatturaD.Sequenza, FatturaD.PrezzoAnagrafica AS Prezzo, " & _
                        " case when (FatturaD.PrezzoAnagrafica * FatturaD.Qta <>FatturaD.Importo AND FatturaD.Sconto=0) THEN " & _
                        " str(((FatturaD.PrezzoAnagrafica * FatturaD.Qta) - FatturaD.Importo)/FatturaD.Qta,8,2) + ' €' ELSE str(FatturaD.Sconto,8,2) + ' %' END as Sconto, " & _
                        " ISNULL(FatturaT.IVA,'') AS IVAT, " & _
                        "FatturaD.IVA AS IVAD, FatturaD.Qta,  FatturaD.Importo, FatturaD.Imponibile, FatturaD.ValoreIva, FatturaD.Note AS NoteD, " & _
                        "FatturaD.DocOrigineIDTClient, ISNULL(FatturaD.DocOrigineTipo,  FatturaT.DocOrigineTipo) AS DocOrigineTipo, FatturaD.IDNegozioOrigine, " & _
                        "Negozio.Descrizione AS Negozio, Negozio.Citta AS CittaNegozio, "
                    ' Same NoteCliente rule through ClienteDest. The TrasferimentoT join ignores
                    ' SyncCS values CAN, ELI and SERELI; NumDocOrigine becomes 0 when no transfer
                    ' matches, and NumCassa is always 0 in this branch.
                    strsql &= If(Manager.CFGManager.StampaNote1InFattura, "ISNULL(ClienteDest.Note1,'') AS NoteCliente, ", "'' AS NoteCliente, ") & _
                            "coalesce(TrasferimentoT.NumeroTrasferimentoNegozio,0) AS NumDocOrigine, 0 AS NumCassa, TrasferimentoT.DataTrasferimentoNegozio AS DataDocOrigine " & _
                            " , AppComposizione.Descrizione as Composizione " & _
                            "FROM FatturaT INNER JOIN FatturaD ON " & _
                            "FatturaT.IDFatturaTServer = FatturaD.IDFatturaTServer LEFT OUTER JOIN " & _
                            "Articolo ON FatturaD.IDArticolo = Articolo.IDArticolo INNER JOIN " & _
                            "Cliente AS Societa ON FatturaT.IDCliente = Societa.IDCliente LEFT OUTER JOIN " & _
                            "TrasferimentoT ON FatturaD.IDNegozioOrigine = TrasferimentoT.IDNegozio AND  FatturaD.DocOrigineIDTServer= TrasferimentoT.IDTrasferimentoTServer AND NOT TrasferimentoT.SyncCS in ('CAN','ELI','SERELI') LEFT OUTER JOIN " & _
                           "Negozio ON FatturaD.IDNegozioOrigine = Negozio.IDNegozio  LEFT OUTER JOIN" & _
                           " Cliente AS ClienteDest ON FatturaT.IDClienteFatt = ClienteDest.IDCliente " & _
                           " LEFT JOIN DesVar as AppComposizione on Articolo.Composizione=AppComposizione.Codice and AppComposizione.Chiave='COM' " & _
                            " WHERE(FatturaT.IDFatturaTServer  = " & IdFattura & ") " & _
                            " ORDER BY FatturaD.Sequenza "
                End If
                ' The timeout comes from configuration and applies to the adapter's Fill below,
                ' which runs this command.
                cmdRpt = MyCastDB.NuovoCommand(strsql, fendalia.common.SQLDatabase.getDefaultOpenConnection)
                cmdRpt.CommandTimeout = CFGManager.RptTimeoutComandoSql  'Patch per avere un timeout configurabile
                'Carica il report
                rpt = New CrystalDecisions.CrystalReports.Engine.ReportDocument
                ' Relative path, resolved against the current working directory at call time.
                rpt.Load(".\Reports\rptFattura.rpt")
                adp = MyCastDB.NuovoDataAdapter(cmdRpt)
                Using adp
                    Using ds = New System.Data.DataSet
                        ' The printer is set before the data is filled, so every report opens on
                        ' the default printer captured at construction.
                        rpt.PrintOptions.PrinterName = Me.mstrStampanteDefault
                        adp.Fill(ds, "comando")
                        rpt.SetDataSource(ds)
                        Try
                            ' A VerifyDatabase failure is only shown; loading continues with the
                            ' data already set.
                            rpt.VerifyDatabase()
                        Catch ex As Exception
                            frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                        End Try
                        'imposta i parametri da statici a dinamici
                        rpt.SetParameterValue("listaIVA", getDescrizioneIva(IdFattura))
                        rpt.SetParameterValue("IVAOmaggi", CFGManager.CodiceIVAOmaggi)
                        rpt.SetParameterValue("Privacy", CFGManager.DicituraPrivacy)
                        ' The previous report is released only after the new one is fully
                        ' prepared; any exception before this point goes to the outer Catch and
                        ' leaves the old report in the viewer.
                        rilasciaReport()
                        CrystalReportViewer1.ReportSource = rpt
                    End Using
                End Using
                ' The title changes only when loading succeeded.
                Me.Text = "Stampa Fatture"
            Catch ex As Exception
                frmMsgBox.MostraMessaggio("Errore nella preparazione della stampa:" & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End Try
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Fills rptBolla.rpt from the SQL that viewReports.RitornaStringaSqlBolla returns for the
    ''' given ID, detail, ordering and amount flag. An empty string counts as nothing to print: a
    ''' message is shown and the viewer is left as it was.
    ''' </summary>
    Public Sub caricaReportBolla(ByVal strIDBolla As Integer, ByVal strDettaglio As String, ByVal strOrdinamento As String, Optional ByVal stampaImporto As Boolean = False)
        Try
            Dim strsql As String
            Dim rpt As CrystalDecisions.CrystalReports.Engine.ReportDocument
            Dim adp As System.Data.Common.DbDataAdapter

            Try
                'seleziono la fattra
                strsql = viewReports.RitornaStringaSqlBolla(strIDBolla, strDettaglio, strOrdinamento, stampaImporto)
                If Not strsql = "" Then
                    ' Replaces cmdRpt with a command on the default open connection, with a
                    ' configured timeout.
                    Me.cmdRpt = MyCastDB.NuovoCommand(strsql, fendalia.common.SQLDatabase.getDefaultOpenConnection)
                    Me.cmdRpt.CommandTimeout = CFGManager.RptTimeoutComandoSql   'Patch per avere un timeout configurabile

                    'Carica il report
                    rpt = New CrystalDecisions.CrystalReports.Engine.ReportDocument
                    ' Relative path, like the invoice report, so it depends on the current working
                    ' directory.
                    rpt.Load(".\Reports\rptBolla.rpt")
                    adp = MyCastDB.NuovoDataAdapter(Me.cmdRpt)

                    Using adp
                        Using ds = New System.Data.DataSet
                            ' Printer assignment and fill follow the same order as the invoice
                            ' report.
                            rpt.PrintOptions.PrinterName = Me.mstrStampanteDefault
                            adp.Fill(ds, "comando")
                            rpt.SetDataSource(ds)

                            Try
                                ' As with the invoice, a verification error is shown and loading
                                ' goes on.
                                rpt.VerifyDatabase()
                            Catch ex As Exception
                                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                            End Try
                            ' Only the Privacy parameter is set here; the invoice-only parameters
                            ' are not used by this report.
                            rpt.SetParameterValue("Privacy", CFGManager.DicituraPrivacy)
                            'iserisce l'intestazione del cliente
                            viewReports.FormattaIntestazioneBolla(rpt)

                            ' Releasing the old report this late keeps it visible if any earlier
                            ' step throws.
                            rilasciaReport()
                            Me.CrystalReportViewer1.ReportSource = rpt
                        End Using
                    End Using
                    Me.Text = "Stampa Bolle"
                Else
                    ' Shown when the generated SQL is empty; no report is loaded and the title is
                    ' unchanged.
                    frmMsgBox.MostraMessaggio("Nessuna bolla trovata da stampare.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                End If
            Catch ex As Exception
                ' Any failure while preparing is shown with this prefix; the viewer keeps whatever
                ' report it had.
                frmMsgBox.MostraMessaggio("Errore nella preparazione della stampa:" & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End Try
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Puts back the directory captured at construction each time the form loses activation.
    ''' </summary>
    Private Sub dlgReport_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        System.IO.Directory.SetCurrentDirectory(strOriginalPath)
    End Sub

    Private Sub dlgReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Registers this form and its controls with the main form's VisualStyleManager1 when the
        ' dialog loads.
        My.Forms.frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
    End Sub

    Private Sub CrystalReportViewer1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CrystalReportViewer1.Load
        'visualizza il report piu' piccolo
        CrystalReportViewer1.Zoom(90)
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        ' Callers that check the dialog result get OK from this button.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' The directory and the default printer are read once here; a later change of the system
    ''' default printer is not seen by this instance.
    ''' </summary>
    Public Sub New()

        ' Questa chiamata è richiesta dalla finestra di progettazione.
        InitializeComponent()
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Me.strOriginalPath = System.IO.Directory.GetCurrentDirectory

        Dim settings As New System.Drawing.Printing.PrinterSettings
        Me.mstrStampanteDefault = settings.PrinterName

    End Sub
End Class
