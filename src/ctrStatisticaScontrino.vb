' A Windows Forms user control that shows one sales figure for a single store, date and cash
' register, as a title label and a value label. Inizializza stores the chosen figure kind, store
' code, date and register in private fields, then calls Valorizza. Valorizza picks the title and
' calls one private loader. Each loader runs a parameterized SQL query over Movimento rows of type
' 'Scontrino' joined to ScontrinoT, filtered by store and register. Each loader returns the result
' as formatted text, or Nothing if any exception is raised. The query window always runs from the
' given date value up to, but excluding, the same instant one day later.
Imports quavavan.cs2sql
Imports DorvoRio.fendalia.common
Imports DorvoRio.localizer
Public Class ctrStatisticaScontrino


    ''' <summary>
    ''' Kinds of figure the control can show; Valorizza maps each to a title and a loader. UPT and
    ''' MediaPezziPerScontrino both use the same loader, and Nessuno or any unlisted value clears
    ''' both labels.
    ''' </summary>
    Public Enum TipologiaTotale
        Nessuno = 0
        NumeroScontrini = 1
        MediaScontrino = 2
        MediaArticoli = 3
        StatisticaScontriniSingoli = 4
        UPT = 5
        MediaPezziPerScontrino = 6
        TotalePezzi = 7
        TotaleIncasso = 8
        UltimoScontrino = 9
    End Enum


    ''' <summary>
    ''' Load does no work; the labels get their placeholder text in the constructor and their real
    ''' values in Valorizza.
    ''' </summary>
    Private Sub UserControl1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub

#Region " proprietà private "
    ''' <summary>
    ''' Figure kind chosen by Inizializza and read by Valorizza to choose the loader.
    ''' </summary>
    Private mioTotale As TipologiaTotale
    Private mioNegozio As String
    ''' <summary>
    ''' Start of the one-day query window; any time-of-day part is kept, so the window is that exact
    ''' instant plus 24 hours.
    ''' </summary>
    Private miaData As DateTime
    Private miaCassa As Int32
#End Region

#Region " procedure private "

    ''' <summary>
    ''' Average receipt amount. The inner query sums Quantita * Prezzo * -1 per CodiceDocumento, and
    ''' the outer query averages those sums. Example: one receipt has lines of -2 at 5 and -1 at 10,
    ''' and another has -1 at 4; the receipt totals are 20 and 4, so the result is "12.00".
    ''' </summary>
    Private Function CaricaMediaScontrino(ByVal negozio As String, ByVal data As Date, numerocassa As Int32) As String
        Dim daData As Date = data
        Dim aData As Date = data
        ' The upper bound is one day later and the SQL compares it with "<", so rows stamped
        ' exactly at aData belong to the next window.
        aData = aData.AddDays(1)
        Dim tot As Decimal
        Try
            Dim cmd As Data.Common.DbCommand = MyCastDB.NuovoCommand("SELECT AVG(ISNULL(Importo, 0)) AS MediaScontrini " & _
                                                                           "FROM ( SELECT SUM(Quantita * Prezzo * - 1) AS Importo, CodiceDocumento AS CodiceScontrino " & _
                                                                           "FROM Movimento INNER JOIN " & _
                                                                               "ScontrinoT ON Movimento.CodiceDocumento = ScontrinoT.IDScontrinoTServer " & _
                                                                           "WHERE (Movimento.TipoDocumento = 'Scontrino') AND (Movimento.Data >= @DAData) " & _
                                                                               "AND (Movimento.Data < @AData) AND (Movimento.IDNegozio = @IDNegozio) AND (ScontrinoT.NumeroCassa = @NumeroCassa)GROUP BY CodiceDocumento) AS ImportoScontrini", _
                                                                       SQLDatabase.getDefaultOpenConnection)
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@DAData", MyCastDB.tipiDati.Data, 50))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@AData", MyCastDB.tipiDati.Data, 50))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@NumeroCassa", MyCastDB.tipiDati.Intero, 50))
            cmd.Parameters.Item("@DaData").Value = daData
            cmd.Parameters.Item("@AData").Value = aData
            cmd.Parameters.Item("@IDNegozio").Value = negozio
            cmd.Parameters.Item("@NumeroCassa").Value = numerocassa
            ' With no matching rows, AVG yields NULL and ExecuteScalar returns DBNull, whose
            ' ToString is empty. TryParse then fails and leaves tot at 0, so the method returns
            ' "0.00" instead of Nothing.
            Decimal.TryParse(cmd.ExecuteScalar.ToString, tot)
        Catch ex As Exception
            Return Nothing
        End Try
        ' The "0.00" format always gives two decimals, using the current culture's decimal
        ' separator.
        Return tot.ToString("0.00")
    End Function

    ''' <summary>
    ''' Average pieces per receipt. The inner query sums Quantita * -1 for each receipt, and the
    ''' outer query averages those counts. Qta is converted to decimal so the average keeps its
    ''' fraction: receipts with 3 and 2 pieces give "2.50".
    ''' </summary>
    Private Function UPT(ByVal negozio As String, ByVal data As Date, numerocassa As Int32) As String
        Dim daData As Date = data
        Dim aData As Date = data
        aData = aData.AddDays(1)
        Dim tot As Decimal
        Try
            Dim cmd As Data.Common.DbCommand = MyCastDB.NuovoCommand("SELECT AVG(ISNULL(convert(decimal,Qta), 0)) AS MediaScontrini " & _
                                                                           "FROM ( SELECT SUM(Quantita * - 1) AS Qta, CodiceDocumento AS CodiceScontrino " & _
                                                                           "FROM Movimento INNER JOIN " & _
                                                                               "ScontrinoT ON Movimento.CodiceDocumento = ScontrinoT.IDScontrinoTServer " & _
                                                                           "WHERE (Movimento.TipoDocumento = 'Scontrino') AND (Movimento.Data >= @DAData) " & _
                                                                               "AND (Movimento.Data < @AData) AND (Movimento.IDNegozio = @IDNegozio) AND (ScontrinoT.NumeroCassa = @NumeroCassa)GROUP BY CodiceDocumento) AS ImportoScontrini", _
                                                                       SQLDatabase.getDefaultOpenConnection)
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@DAData", MyCastDB.tipiDati.Data, 50))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@AData", MyCastDB.tipiDati.Data, 50))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@NumeroCassa", MyCastDB.tipiDati.Intero, 50))
            cmd.Parameters.Item("@DaData").Value = daData
            cmd.Parameters.Item("@AData").Value = aData
            cmd.Parameters.Item("@IDNegozio").Value = negozio
            cmd.Parameters.Item("@NumeroCassa").Value = numerocassa
            ' As in the other loaders, an empty result parses as 0 and a query failure returns
            ' Nothing.
            Decimal.TryParse(cmd.ExecuteScalar.ToString, tot)
        Catch ex As Exception
            Return Nothing
        End Try
        Return tot.ToString("0.00")
    End Function

    ''' <summary>
    ''' Average price per piece for the whole day, with no grouping by receipt. The query divides
    ''' the total amount by the total pieces. Example: 30.00 over 4 pieces gives "7.50". With no
    ''' rows, both sums are NULL and ISNULL turns the quotient into 0.
    ''' </summary>
    Private Function CaricaMediaArticoli(ByVal negozio As String, ByVal data As Date, numerocassa As Int32) As String
        Dim daData As Date = data
        Dim aData As Date = data
        aData = aData.AddDays(1)
        Dim tot As Decimal
        Try
            Dim cmd As Data.Common.DbCommand = MyCastDB.NuovoCommand("SELECT ISNULL(TotalePrezzo / Articoli, 0) AS MediaArticolo " & _
                                                                   "FROM ( SELECT SUM(Prezzo * Quantita * - 1) AS TotalePrezzo, SUM(Quantita * - 1) AS Articoli " & _
                                                                       "FROM Movimento INNER JOIN " & _
                                                                           "ScontrinoT ON Movimento.CodiceDocumento = ScontrinoT.IDScontrinoTServer " & _
                                                                           "WHERE (Movimento.TipoDocumento = 'Scontrino') AND (Movimento.Data >= @DAData) " & _
                                                                       "AND (Movimento.Data < @AData) AND (Movimento.IDNegozio = @IDNegozio) AND (ScontrinoT.NumeroCassa = @NumeroCassa)) AS PrezzoArticoli", _
                                                                       SQLDatabase.getDefaultOpenConnection)
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@DAData", MyCastDB.tipiDati.Data, 50))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@AData", MyCastDB.tipiDati.Data, 50))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@NumeroCassa", MyCastDB.tipiDati.Intero, 50))
            cmd.Parameters.Item("@DAData").Value = daData
            cmd.Parameters.Item("@AData").Value = aData
            cmd.Parameters.Item("@IDNegozio").Value = negozio
            cmd.Parameters.Item("@NumeroCassa").Value = numerocassa
            ' If rows exist but their quantities net to zero, SQL Server raises a divide-by-zero
            ' error; the catch then makes the method return Nothing.
            Decimal.TryParse(cmd.ExecuteScalar.ToString, tot)
        Catch ex As Exception
            Return Nothing
        End Try
        Return tot.ToString("0.00")
    End Function

    ''' <summary>
    ''' Counts receipts whose net quantity, after negation, is exactly 1. A receipt with one line of
    ''' -1 counts. A receipt with lines of -2 and +1 also nets to 1 and counts. A receipt with -2
    ''' alone does not count.
    ''' </summary>
    Private Function CaricaStatisticaScontriniSingoli(ByVal negozio As String, ByVal data As Date, ByVal numerocassa As Int32) As String
        Dim daData As Date = data
        Dim aData As Date = data
        aData = aData.AddDays(1)
        Dim tot As Decimal
        Try
            Dim cmd As Data.Common.DbCommand = MyCastDB.NuovoCommand("SELECT COUNT(*) AS ScontriniSingoli " & _
                                                                        "FROM " & _
                                                                            "( SELECT SUM(Quantita * - 1) AS Qta, " & _
                                                                                    "CodiceDocumento AS CodiceScontrino " & _
                                                                              "FROM Movimento " & _
                                                                              "INNER JOIN ScontrinoT ON Movimento.CodiceDocumento = ScontrinoT.IDScontrinoTServer " & _
                                                                              "WHERE (Movimento.TipoDocumento = 'Scontrino') AND (Movimento.Data >= @DAData) " & _
                                                                                   "AND (Movimento.Data < @AData) AND (Movimento.IDNegozio = @IDNegozio) AND (ScontrinoT.NumeroCassa = @NumeroCassa) " & _
                                                                               "GROUP BY CodiceDocumento " & _
                                                                               "HAVING (SUM(Quantita * - 1) = 1)" & _
                                                                           ") AS ScontriniSingoli", SQLDatabase.getDefaultOpenConnection)
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@DAData", MyCastDB.tipiDati.Data, 50))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@AData", MyCastDB.tipiDati.Data, 50))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@NumeroCassa", MyCastDB.tipiDati.Intero, 50))
            cmd.Parameters.Item("@DAData").Value = daData
            cmd.Parameters.Item("@AData").Value = aData
            cmd.Parameters.Item("@IDNegozio").Value = negozio
            cmd.Parameters.Item("@NumeroCassa").Value = numerocassa
            Decimal.TryParse(cmd.ExecuteScalar.ToString, tot)
        Catch ex As Exception
            Return Nothing
        End Try
        ' The result is a count, so it is formatted with no decimals.
        Return tot.ToString("0")
    End Function

    ''' <summary>
    ''' Counts distinct receipts in the window: the inner query yields one row per CodiceDocumento,
    ''' however many Movimento lines each has, and the outer query counts those rows.
    ''' </summary>
    Private Function CaricaStatisticaScontrini(ByVal negozio As String, ByVal data As Date, ByVal numerocassa As Int32) As String
        Dim daData As Date = data
        Dim aData As Date = data
        aData = aData.AddDays(1)
        Dim tot As Decimal
        Try
            Dim cmd As Data.Common.DbCommand = MyCastDB.NuovoCommand("SELECT COUNT(*) AS Scontrini " & _
                                                                        "FROM " & _
                                                                            "( SELECT CodiceDocumento AS CodiceScontrino " & _
                                                                              "FROM Movimento " & _
                                                                              "INNER JOIN ScontrinoT ON Movimento.CodiceDocumento = ScontrinoT.IDScontrinoTServer " & _
                                                                              "WHERE (Movimento.TipoDocumento = 'Scontrino') AND (Movimento.Data >= @DAData) " & _
                                                                                   "AND (Movimento.Data < @AData) AND (Movimento.IDNegozio = @IDNegozio) AND (ScontrinoT.NumeroCassa = @NumeroCassa) " & _
                                                                               "GROUP BY CodiceDocumento" & _
                                                                           ") AS Scontrini", SQLDatabase.getDefaultOpenConnection)
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@DAData", MyCastDB.tipiDati.Data, 50))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@AData", MyCastDB.tipiDati.Data, 50))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@NumeroCassa", MyCastDB.tipiDati.Intero, 50))
            cmd.Parameters.Item("@DAData").Value = daData
            cmd.Parameters.Item("@AData").Value = aData
            cmd.Parameters.Item("@IDNegozio").Value = negozio
            cmd.Parameters.Item("@NumeroCassa").Value = numerocassa
            Decimal.TryParse(cmd.ExecuteScalar.ToString, tot)
        Catch ex As Exception
            Return Nothing
        End Try
        ' COUNT(*) returns a row even when no receipt matches, so an empty day gives "0".
        Return tot.ToString("0")
    End Function

    ''' <summary>
    ''' Total pieces in the window, summing Quantita * -1 over every matching line regardless of
    ''' receipt.
    ''' </summary>
    Private Function CaricaTotaleQuantita(ByVal negozio As String, ByVal data As Date, ByVal numerocassa As Int32) As String
        Dim daData As Date = data
        Dim aData As Date = data
        aData = aData.AddDays(1)
        Dim tot As Int32
        Try
            Dim cmd As Data.Common.DbCommand

            cmd = MyCastDB.NuovoCommand("SELECT SUM(Quantita * - 1) AS Pezzi " & _
                                    "FROM Movimento INNER JOIN " & _
                                        "ScontrinoT ON Movimento.CodiceDocumento = ScontrinoT.IDScontrinoTServer " & _
                                    "WHERE (Movimento.TipoDocumento = 'Scontrino') AND (Movimento.Data >= @DAData) " & _
                                        "AND (Movimento.Data < @AData) AND (Movimento.IDNegozio = @IDNegozio) AND (ScontrinoT.NumeroCassa = @NumeroCassa)", SQLDatabase.getDefaultOpenConnection)

            cmd.Parameters.Add(MyCastDB.NuovoParametro("@DAData", MyCastDB.tipiDati.Data, 50))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@AData", MyCastDB.tipiDati.Data, 50))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@NumeroCassa", MyCastDB.tipiDati.Intero, 50))
            cmd.Parameters.Item("@DAData").Value = daData
            cmd.Parameters.Item("@AData").Value = aData
            cmd.Parameters.Item("@IDNegozio").Value = negozio
            cmd.Parameters.Item("@NumeroCassa").Value = numerocassa
            ' The sum is parsed as Int32; text that does not parse, including the empty text of
            ' DBNull on an empty day, leaves tot at 0.
            Int32.TryParse(cmd.ExecuteScalar.ToString, tot)
        Catch ex As Exception
            Return Nothing
        End Try
        Return tot.ToString("0")
    End Function

    ''' <summary>
    ''' Total takings in the window, summing Prezzo * Quantita * -1 over every matching line; an
    ''' empty day gives "0.00".
    ''' </summary>
    Private Function CaricaTotaleImporto(ByVal negozio As String, ByVal data As Date, ByVal numerocassa As Int32) As String
        Dim daData As Date = data
        Dim aData As Date = data
        aData = aData.AddDays(1)
        Dim tot As Decimal
        Try
            Dim cmd As Data.Common.DbCommand
            cmd = MyCastDB.NuovoCommand("SELECT SUM(Prezzo * Quantita * - 1) AS TotalePrezzo " & _
                                   "FROM Movimento INNER JOIN " & _
                                       "ScontrinoT ON Movimento.CodiceDocumento = ScontrinoT.IDScontrinoTServer " & _
                                   "WHERE (Movimento.TipoDocumento = 'Scontrino') AND (Movimento.Data >= @DAData) " & _
                                       "AND (Movimento.Data < @AData) AND (Movimento.IDNegozio = @IDNegozio) AND (ScontrinoT.NumeroCassa = @NumeroCassa)", SQLDatabase.getDefaultOpenConnection)
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@DAData", MyCastDB.tipiDati.Data, 50))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@AData", MyCastDB.tipiDati.Data, 50))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@NumeroCassa", MyCastDB.tipiDati.Intero, 50))
            cmd.Parameters.Item("@DAData").Value = daData
            cmd.Parameters.Item("@AData").Value = aData
            cmd.Parameters.Item("@IDNegozio").Value = negozio
            cmd.Parameters.Item("@NumeroCassa").Value = numerocassa
            Decimal.TryParse(cmd.ExecuteScalar.ToString, tot)
        Catch ex As Exception
            Return Nothing
        End Try
        Return tot.ToString("0.00")
    End Function

    ''' <summary>
    ''' Pieces and amount of the receipt with the highest IDScontrinoTServer in the window, returned
    ''' as "pieces / amount", for example "3 / 27.50". With no receipts, Read returns False and both
    ''' totals stay 0, giving "0 / 0.00".
    ''' </summary>
    Private Function CaricaUltimoScontrino(ByVal negozio As String, ByVal data As Date, ByVal numerocassa As Int32) As String
        Dim daData As Date = data
        Dim aData As Date = data
        aData = aData.AddDays(1)
        Dim totimporto As Decimal
        Dim totquantita As Int32
        Dim r As Data.Common.DbDataReader = Nothing
        Try
            Dim cmd As Data.Common.DbCommand
            ' GROUP BY gives one row per receipt; ORDER BY ID DESC with TOP(1) keeps only the
            ' highest ID. "Last" therefore means the highest ID, not the latest Movimento.Data.
            cmd = MyCastDB.NuovoCommand("SELECT TOP(1) SUM(Quantita * - 1) AS Pezzi,SUM(Prezzo * Quantita * - 1) AS TotalePrezzo " & _
                                   "FROM Movimento INNER JOIN " & _
                                       "ScontrinoT ON Movimento.CodiceDocumento = ScontrinoT.IDScontrinoTServer " & _
                                   "WHERE (Movimento.TipoDocumento = 'Scontrino') AND (Movimento.Data >= @DAData) " & _
                                       "AND (Movimento.Data < @AData) AND (Movimento.IDNegozio = @IDNegozio) AND (ScontrinoT.NumeroCassa = @NumeroCassa) " & _
                                   "GROUP BY ScontrinoT.IDScontrinoTServer ORDER BY ScontrinoT.IDScontrinoTServer DESC ", SQLDatabase.getDefaultOpenConnection)
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@DAData", MyCastDB.tipiDati.Data, 50))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@AData", MyCastDB.tipiDati.Data, 50))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@NumeroCassa", MyCastDB.tipiDati.Intero, 50))
            cmd.Parameters.Item("@DAData").Value = daData
            cmd.Parameters.Item("@AData").Value = aData
            cmd.Parameters.Item("@IDNegozio").Value = negozio
            cmd.Parameters.Item("@NumeroCassa").Value = numerocassa
            ' This loader needs two values from one row, so it uses a reader instead of
            ' ExecuteScalar.
            r = cmd.ExecuteReader()
            If r.Read() Then
                Int32.TryParse(r(0).ToString, totquantita)
                Decimal.TryParse(r(1).ToString, totimporto)
            End If
        Catch ex As Exception
            ' The Finally block still runs after this Return, so the reader is closed on the error
            ' path as well.
            Return Nothing
        Finally
            ' r stays Nothing if the command fails before ExecuteReader, hence the check before
            ' closing.
            If Not r Is Nothing Then
                If Not r.IsClosed Then
                    r.Close()
                End If
            End If
        End Try
        Return totquantita.ToString("0") & " / " & totimporto.ToString("0.00")
    End Function

#End Region

#Region " Procedure private "
    ''' <summary>
    ''' Sets defaults so the control can be shown before Inizializza is called. With Nessuno
    ''' selected, Valorizza would run no query; until then both labels show "...".
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mioTotale = TipologiaTotale.Nessuno
        mioNegozio = ""
        ' Now includes the time of day, so this default would start a query window mid-day if used
        ' as is; Inizializza replaces it.
        miaData = Now
        miaCassa = 1
        lblTitolo.Text = "..."
        lblValore.Text = "..."

    End Sub
#End Region

#Region " Procedure pubbliche "
    ''' <summary>
    ''' Configures the control and loads its value at once: it stores the figure kind, store, date
    ''' and register, docks the control to fill its container, and runs the query through Valorizza.
    ''' The connectionString argument is not read here, because every loader opens its command on
    ''' SQLDatabase.getDefaultOpenConnection.
    ''' </summary>
    Public Sub Inizializza(ByVal connectionString As String, ByVal tipoTotale As TipologiaTotale, ByVal negozio As String, ByVal myData As Date, ByVal cassa As Int32)
        mioTotale = tipoTotale
        mioNegozio = negozio
        miaData = myData
        miaCassa = cassa
        ' Filling the parent lets a host panel size the control, so one control fills each panel.
        Me.Dock = DockStyle.Fill
        Valorizza()
    End Sub

    ''' <summary>
    ''' Re-runs the query for the stored settings and writes the title and value, so it can be
    ''' called again to show fresh data without reinitializing. A loader that fails returns Nothing,
    ''' which leaves the value label empty. The "-ERR-" text appears only for exceptions raised
    ''' outside the loaders' own handlers.
    ''' </summary>
    Public Sub Valorizza()
        Try
            Select Case mioTotale
                Case TipologiaTotale.Nessuno
                    lblTitolo.Text = ""
                    lblValore.Text = ""
                Case TipologiaTotale.NumeroScontrini
                    lblTitolo.Text = "Scontrini"
                    lblValore.Text = CaricaStatisticaScontrini(mioNegozio, miaData, miaCassa)
                Case TipologiaTotale.MediaScontrino
                    lblTitolo.Text = "Media scontrino"
                    lblValore.Text = CaricaMediaScontrino(mioNegozio, miaData, miaCassa)
                Case TipologiaTotale.MediaArticoli
                    lblTitolo.Text = "Media articolo"
                    lblValore.Text = CaricaMediaArticoli(mioNegozio, miaData, miaCassa)
                Case TipologiaTotale.StatisticaScontriniSingoli
                    lblTitolo.Text = "Scontrini singoli"
                    lblValore.Text = CaricaStatisticaScontriniSingoli(mioNegozio, miaData, miaCassa)
                ' Both kinds share the UPT title and query, so either setting shows the same
                ' average pieces per receipt.
                Case TipologiaTotale.UPT, TipologiaTotale.MediaPezziPerScontrino
                    lblTitolo.Text = "UPT"
                    lblValore.Text = UPT(mioNegozio, miaData, miaCassa)
                Case TipologiaTotale.TotalePezzi
                    lblTitolo.Text = "Num. pezzi"
                    lblValore.Text = CaricaTotaleQuantita(mioNegozio, miaData, miaCassa)
                Case TipologiaTotale.TotaleIncasso
                    lblTitolo.Text = "Incasso"
                    lblValore.Text = CaricaTotaleImporto(mioNegozio, miaData, miaCassa)
                Case TipologiaTotale.UltimoScontrino
                    lblTitolo.Text = "Ultimo Scontrino"
                    lblValore.Text = CaricaUltimoScontrino(mioNegozio, miaData, miaCassa)
                ' Values outside the listed kinds, for example an integer cast to the enum, clear
                ' both labels instead of raising an error.
                Case Else
                    lblTitolo.Text = ""
                    lblValore.Text = ""
            End Select
        Catch ex As Exception
            lblTitolo.Text = "-ERR-"
            lblValore.Text = "-ERR-"
        End Try
        ' Update repaints both labels immediately, so the new values appear even if the caller
        ' keeps the UI thread busy right afterwards.
        lblTitolo.Update()
        lblValore.Update()
    End Sub

    ''' <summary>
    ''' Repaints the control and both labels; it runs no query, so call Valorizza to reload the
    ''' figures.
    ''' </summary>
    Public Overrides Sub Refresh()
        MyBase.Refresh()
        lblTitolo.Refresh()
        lblValore.Refresh()
    End Sub

#End Region

End Class
