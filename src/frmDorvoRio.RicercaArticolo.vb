' Provides the main form's article-lookup helpers: a season-match test, a decimal truncation or
' rounding helper, a search entry point that tries barcode lookup before article-code lookup, and
' a guided category search. The category search leads the user through up to four category dialogs
' (brand, department, group, family) and then an article dialog, all on one shared DbCommand. Each
' confirmed choice adds a named parameter to that command, so the final article query can filter
' by every level chosen. At any step, cancelling returns NESSUNA_SELEZIONE and confirming with no
' row returns Nothing, so callers can tell an abandoned search from an empty one.
Imports AegisImplicitMail
Imports DorvoRio.My.Resources
Imports System.Management
Imports System.Threading
Imports System.Security.Permissions
Imports System.Data.Linq
Imports System.Data.Common
Imports System.Data.SqlClient
Imports DorvoRio.Manager
Imports Janus.Windows.GridEX
Imports DorvoRio.Manager.ScontrinoManager
Imports System.IO.Ports
Imports DorvoRio.localWebServiceSi
Imports SynPostelDocumentoTrasportoStandIn
Imports Microsoft.PointOfService
Imports DorvoRio.Manager.ArticoliManager

Partial Public Class frmDorvoRio
    Inherits System.Windows.Forms.Form

    Public tm As DorvoRio.fendalia.common.TimeManager = New fendalia.common.TimeManager("C:\TempiEsecuzione.txt")

    Dim AvviaProgramma As Boolean = True
    Dim intAttendi As Integer = 0
    Public RemotePath As String = "http://updates.example/UpdatesFolder/DorvoRioDEC"
    Public RemoteIPPing As String = "http://ping.example"
    Public DatiModificati As Boolean = False
    ''' <summary>
    ''' Each archive date pair starts as today's date with no time part, taken when the form
    ''' instance is created.
    ''' </summary>
    Public SelezioneDataIniArchivioSC As Date = Now.Date
    Public SelezioneDataFineArchivioSC As Date = Now.Date
    Public SelezioneDataIniArchivioFAT As Date = Now.Date
    Public SelezioneDataFineArchivioFAT As Date = Now.Date
    Public SelezioneDataIniArchivioTR As Date = Now.Date
    Public SelezioneDataFineArchivioTR As Date = Now.Date
    Public controlloGiacenzeEffettuato As Boolean = False
    ''' <summary>
    ''' Holds the current calendar year as text, for example "2024" style four digits, set once at
    ''' construction.
    ''' </summary>
    Public annostagioneCorrente As String = Now.Year.ToString()
    Public stagioniCorrenti As New List(Of String)


    ''' <summary>
    ''' Column-visibility flag arrays handed to SelectDialog; in this file only VisibleColsArticolo
    ''' is used, in the final article step when taglia/colore are enabled.
    ''' </summary>
    Private VisibleColsArticolo() As Boolean = New Boolean() {True, True}
    Private VisibleColsArticoloTaglia() As Boolean = New Boolean() {True, True, False, True}
    Private VisibleColsArticoloTagliaColore() As Boolean = New Boolean() {True, True, True, False, True}
    Private VisibleColsArticoloTagliaColoreStagione() As Boolean = New Boolean() {True, True, True, False, True, True, True, False}
    Private VisibleColsArticoloTagliaColorePrezzo() As Boolean = New Boolean() {True, True, True, False, True, True}
    Private VisibleColsBarcode() As Boolean = New Boolean() {True, True, True, True, True, True, False}
    Private VisibleColsBarcodeStagione() As Boolean = New Boolean() {True, True, True, True, True, True, True, False}

    Public Sub New()
        InitializeComponent()
        lstofThread = New List(Of Thread)
    End Sub

    ''' <summary>
    ''' Returns whether an article season code matches the current season; any configuration or
    ''' input that cannot be checked counts as a match, so callers only see False on a real
    ''' mismatch.
    ''' </summary>
    Public Function valutaInStagione(ByVal Stagione As String, ByVal StagioneCorrente As String) As Boolean
        ' Season checks are skipped when the commercial season comes from the article or seasons
        ' are disabled, and also when StagioneCorrente is shorter than 6 or Stagione shorter than
        ' 3 characters, which also keeps the Substring calls below in range.
        If CFGManager.StagioneCommercialeDaStgArticolo OrElse CFGManager.DisabilitaStagione _
           OrElse Not (StagioneCorrente.Length >= 6 AndAlso Stagione.Length >= 3) Then
            Return True
        Else
            ' A code starting with "C" always matches; otherwise its first letter must appear in
            ' the first two characters of StagioneCorrente and its characters 2-3 must equal
            ' characters 5-6. Example: StagioneCorrente "AB2024" with Stagione "B24" gives "B" in
            ' "AB" and "24" = "24", so True; "X24" gives False.
            If Not (Stagione.Substring(0, 1) = "C" OrElse (StagioneCorrente.Substring(0, 2).Contains(Stagione.Substring(0, 1)) _
                    AndAlso StagioneCorrente.Substring(4, 2) = Stagione.Substring(1, 2))) Then
                Return False
            Else
                Return True
            End If
        End If
    End Function

    ''' <summary>
    ''' Cuts or rounds a decimal to NrDecimali places. Truncation works on the culture-formatted
    ''' string rather than arithmetic, and rounding uses a generated format mask.
    ''' </summary>
    Public Function TroncaDecimali(ByVal Valore As Decimal, ByVal NrDecimali As Integer, Optional ByVal Tronca As Boolean = True) As Decimal
        Dim strValore As String
        Dim separatore As Char
        Dim parti() As String
        Dim formato As String
        Try
            ' The separator must come from the current culture, because Decimal.ToString and CDec
            ' both use it; splitting on a fixed "." would fail on comma cultures.
            separatore = CChar(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
            If Tronca Then
                ' Example: 12.3456 with NrDecimali 2 splits into "12" and "3456", and keeps "34",
                ' giving 12.34. A value with no fractional part, or NrDecimali 0, keeps only the
                ' integer part.
                parti = Valore.ToString().Split(separatore)
                strValore = parti(0)
                If parti.Length > 1 AndAlso NrDecimali > 0 Then
                    ' Clamps the requested places to the digits actually present, so 1.5 with
                    ' NrDecimali 3 stays 1.5 instead of throwing in Substring.
                    If NrDecimali > parti(1).Length Then NrDecimali = parti(1).Length
                    strValore = parti(0) & separatore & parti(1).Substring(0, NrDecimali).PadLeft(NrDecimali, "0"c)
                End If
            Else
                ' Builds the mask by padding "#0." with zeros to 3 + NrDecimali characters. For
                ' example, 2 gives "#0.00", so Format rounds 12.345 to "12.35". With 0 the mask
                ' stays "#0.".
                formato = "#0.".PadRight(3 + NrDecimali, "0"c)
                strValore = Format(Valore, formato)
            End If
            Return CDec(strValore)
        Catch ex As Exception
            ' Any parse or format failure returns the input unchanged rather than propagating.
            Return Valore
        End Try
    End Function

#Region "FUNZIONI DI RICERCA ARTICOLI"
    ''' <summary>
    ''' Main article search: codes at least as long as the configured minimum barcode length go
    ''' through barcode lookup first. Shorter codes, or barcodes that find nothing (Nothing), go
    ''' through article-code lookup with the same store, return and filter options.
    ''' </summary>
    Public Function RicercaArticolo(ByVal CodiceArticolo As String, ByRef grdApp As GridEX, Optional ByVal cercaResi As Boolean = False, Optional ByVal IDNegozio As String = "%", Optional ByVal soloQuestiArticoli As String = "", Optional ByRef mioArtReso As ArticoloReso = Nothing) As String
        Dim strApp As String = Nothing
        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ' An empty or missing store ID becomes "%", which the lookups use as a match-all
            ' pattern.
            If IDNegozio Is Nothing OrElse IDNegozio.Trim = "" Then IDNegozio = "%"

            If CodiceArticolo.Trim.Length >= CFGManager.LunghezzaMinBarcode Then
                strApp = RicercaArticoloPerBarcode(grdApp, CodiceArticolo.Trim, cercaResi, IDNegozio, mioArtReso)
                If strApp Is Nothing Then
                    strApp = RicercaArticoloPerCodice(grdApp, CodiceArticolo.Trim, "", cercaResi, IDNegozio, soloQuestiArticoli, mioArtReso)
                End If
            Else
                strApp = RicercaArticoloPerCodice(grdApp, CodiceArticolo.Trim, "", cercaResi, IDNegozio, soloQuestiArticoli, mioArtReso)
            End If
            Return strApp
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmDorvoRio", "Errore in RicercaArticolo", ex)
            ' Errors are logged and reported as Nothing, the same value a lookup that found
            ' nothing returns.
            Return Nothing
        Finally
            ' The wait cursor is reset in Finally, so it is restored on success, not-found and
            ' error alike.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Function

    ''' <summary>
    ''' Adds a provider-neutral named parameter. A Nothing value is stored as an empty string, so
    ''' later LIKE prefix tests match every code instead of comparing against NULL.
    ''' </summary>
    Private Sub AggiungiParametroCodice(ByVal cmd As DbCommand, ByVal nome As String, ByVal valore As String)
        Dim par As DbParameter = cmd.CreateParameter()
        par.ParameterName = nome
        par.Value = If(valore, "")
        cmd.Parameters.Add(par)
    End Sub

    ''' <summary>
    ''' Drill-down article search through category dialogs. Which levels appear depends on
    ''' CFGManager flags, and each level's list is narrowed by the choices above it when the
    ''' hierarchy is enabled. Returns an article ID, NESSUNA_SELEZIONE on cancel, or Nothing on an
    ''' empty confirmation or error.
    ''' </summary>
    Public Function ricercaArticoloPerCategoria(Optional ByVal cercaResi As Boolean = False, Optional ByVal idNegozio As String = "%", Optional ByVal soloQuestiArticoli As String = "", Optional ByRef mioArtReso As ArticoloReso = Nothing) As String
        Dim strRitorno As String = Nothing
        ' One command is reused for every step; parameters accumulate across steps, so each later
        ' query can reference any earlier choice.
        Dim MyCmd As DbCommand = MyCastDB.NuovoCommand()
        ' The category queries return Codice, Descrizione and Giacenza; these flags hide the code
        ' and show description and stock.
        Dim visibleColsStartPos() As Boolean = New Boolean() {False, True, True}
        Dim visColsTaglia() As Boolean
        Dim strMarchio As String = Nothing
        Dim strReparto As String = Nothing
        Dim strGruppo As String = Nothing
        Dim strFamiglia As String = Nothing
        Dim strIDArticolo As String = Nothing
        Dim strSql As String = Nothing
        Dim filtroSoloQuestiArticoli As String = Nothing
        Try
            If idNegozio Is Nothing OrElse idNegozio.Trim = "" Then idNegozio = "%"

            ' The store filter is shared by every step's stock subquery, so stock figures reflect
            ' only the chosen store pattern.
            MyCmd.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
            MyCmd.Parameters("@idnegozio").Value = idNegozio

            ' The extra article filter is appended as a raw SQL condition in parentheses, only to
            ' the final article queries.
            If Not (soloQuestiArticoli Is Nothing OrElse soloQuestiArticoli.Trim = "") Then
                filtroSoloQuestiArticoli = " AND (" & soloQuestiArticoli & ")"
            End If


            ' Reduced, the condition is "hierarchy on, or department, group and family all
            ' disabled". Without a hierarchy, brand is asked only when no other level would be.
            If Not (Not CFGManager.MarchioGruppoFamigliaGerarchici AndAlso (CFGManager.DisabilitaReparto = False OrElse CFGManager.DisabilitaGruppo = False _
                                       OrElse CFGManager.DisabilitaFamiglia = False)) Then

                'SELEZIONE DEL MARCHIO
                MyCmd.CommandText = "SELECT Articolo.Marchio AS Codice, ISNULL(Marchi.Descrizione, Articolo.Marchio) AS Descrizione, " & _
                                            "SUM(ISNULL(Giacenza.GiacenzaTotale, 0)) AS Giacenza " & _
                                    "FROM (SELECT Desvar.Codice, Desvar.Descrizione " & _
                                    "FROM Desvar WHERE (Desvar.Chiave = 'MAR')) AS Marchi RIGHT OUTER JOIN " & _
                                    "Articolo ON Marchi.Codice = Articolo.Marchio LEFT OUTER JOIN " & _
                                    "(SELECT IDArticolo, GiacenzaTotale " & _
                                    "FROM Giacenza AS Giacenza_1 " & _
                                    "WHERE  (IDNegozio LIKE @IDNegozio)) AS Giacenza " & _
                                    "ON Articolo.IDArticolo = Giacenza.IDArticolo " & _
                                    "GROUP BY Articolo.Marchio,ISNULL(Marchi.Descrizione, Articolo.Marchio) ORDER BY Descrizione,Codice"
                ' SelectDialog runs the prepared command itself; its result and selected row are
                ' read after ShowDialog returns.
                frmSelezionaDati = New SelectDialog(MyCmd, visibleColsStartPos, cercaResi, idNegozio, False, False, True)
                frmSelezionaDati.ShowDialog(Me)

                If frmSelezionaDati.DialogResult = DialogResult.OK Then
                    ' OK with no row ends the whole search with Nothing, distinct from
                    ' NESSUNA_SELEZIONE on cancel.
                    If frmSelezionaDati.rigaSelezionata Is Nothing Then
                        Return Nothing
                    End If
                    strMarchio = frmSelezionaDati.rigaSelezionata.Cells(0).Value.ToString
                    ' The chosen code is stored both locally and as @Marchio, the local value
                    ' deciding later whether the article query filters by brand.
                    AggiungiParametroCodice(MyCmd, "@Marchio", strMarchio)
                Else
                    Return NESSUNA_SELEZIONE
                End If
            End If

            'SELEZIONE DEL REPARTO
            If CFGManager.MarchioGruppoFamigliaGerarchici AndAlso CFGManager.DisabilitaReparto = False Then

                ' The RIGHT join keeps department codes that have no description entry, showing
                ' the code itself. The LEFT join on store stock makes departments without stock
                ' show 0 instead of vanishing.
                MyCmd.CommandText = "SELECT Articolo.Reparto AS Codice, ISNULL(Reparti.Descrizione, Articolo.Reparto) AS Descrizione, " & _
                                            "SUM(ISNULL(Giacenza.GiacenzaTotale, 0)) AS Giacenza " & _
                                    "FROM (SELECT Desvar.Codice, Desvar.Descrizione " & _
                                    "FROM Desvar WHERE (Desvar.Chiave = 'REP')) AS Reparti RIGHT OUTER JOIN " & _
                                    "Articolo ON Reparti.Codice = Articolo.Reparto LEFT OUTER JOIN " & _
                                    "(SELECT IDArticolo, GiacenzaTotale " & _
                                    "FROM Giacenza AS Giacenza_1 " & _
                                    "WHERE  (IDNegozio LIKE @IDNegozio)) AS Giacenza " & _
                                    "ON Articolo.IDArticolo = Giacenza.IDArticolo " & _
                                    "GROUP BY Articolo.Reparto,ISNULL(Reparti.Descrizione, Articolo.Reparto)"
                frmSelezionaDati = New SelectDialog(MyCmd, visibleColsStartPos, cercaResi, idNegozio, False, False, True)
                frmSelezionaDati.ShowDialog(Me)

                If frmSelezionaDati.DialogResult = DialogResult.OK Then
                    If frmSelezionaDati.rigaSelezionata Is Nothing Then
                        Return Nothing
                    End If
                    strReparto = frmSelezionaDati.rigaSelezionata.Cells(0).Value.ToString
                    AggiungiParametroCodice(MyCmd, "@Reparto", strReparto)
                Else
                    Return NESSUNA_SELEZIONE
                End If
            End If

            'SELEZIONE DEL GRUPPO
            If CFGManager.MarchioGruppoFamigliaGerarchici AndAlso CFGManager.DisabilitaGruppo = False Then

                ' Group codes are filtered by the chosen brand as a prefix. If brand was not
                ' asked, strMarchio is Nothing and becomes "", so every group matches.
                AggiungiParametroCodice(MyCmd, "@PrefissoGruppo", strMarchio)
                ' With hierarchy on, brand "AB" lists groups whose code starts with "AB" plus
                ' articles with an empty group.
                MyCmd.CommandText = "SELECT Articolo.Gruppo AS Codice, ISNULL(Gruppi.Descrizione, Articolo.Gruppo) AS Descrizione, " & _
                                            "SUM(ISNULL(Giacenza.GiacenzaTotale, 0)) AS Giacenza " & _
                                    "FROM (SELECT Desvar.Codice, Desvar.Descrizione " & _
                                    "FROM Desvar WHERE (Desvar.Chiave = 'GRP')) AS Gruppi RIGHT OUTER JOIN " & _
                                    "Articolo ON Gruppi.Codice = Articolo.Gruppo LEFT OUTER JOIN " & _
                                    "(SELECT IDArticolo, GiacenzaTotale " & _
                                    "FROM Giacenza AS Giacenza_1 " & _
                                    "WHERE  (IDNegozio LIKE @IDNegozio)) AS Giacenza " & _
                                    "ON Articolo.IDArticolo = Giacenza.IDArticolo " & _
                                    If(CFGManager.MarchioGruppoFamigliaGerarchici, " WHERE (Articolo.Gruppo LIKE @PrefissoGruppo + '%' OR ISNUll(Articolo.Gruppo,'')='')", "") & _
                                    " GROUP BY Articolo.Gruppo,ISNULL(Gruppi.Descrizione, Articolo.Gruppo)"
                frmSelezionaDati = New SelectDialog(MyCmd, visibleColsStartPos, True, Nothing, False, False, True)
                frmSelezionaDati.ShowDialog(Me)

                If frmSelezionaDati.DialogResult = DialogResult.OK Then
                    If frmSelezionaDati.rigaSelezionata Is Nothing Then
                        Return Nothing
                    End If
                    strGruppo = frmSelezionaDati.rigaSelezionata.Cells(0).Value.ToString
                    AggiungiParametroCodice(MyCmd, "@Gruppo", strGruppo)
                Else
                    Return NESSUNA_SELEZIONE
                End If
            End If

            'SELEZIONE DELLA FAMIGLIA
            If CFGManager.DisabilitaFamiglia = False Then

                ' The family prefix is the brand code followed by the group code, with any level
                ' not asked counting as empty text.
                AggiungiParametroCodice(MyCmd, "@PrefissoFamiglia", strMarchio & strGruppo)
                MyCmd.CommandText = "SELECT Articolo.Famiglia AS Codice, ISNULL(Famiglie.Descrizione, Articolo.Famiglia) AS Descrizione, " & _
                                            "SUM(ISNULL(Giacenza.GiacenzaTotale, 0)) AS Giacenza " & _
                                    "FROM (SELECT Desvar.Codice, Desvar.Descrizione " & _
                                    "FROM Desvar WHERE (Desvar.Chiave = 'FAM')) AS Famiglie RIGHT OUTER JOIN " & _
                                    "Articolo ON Famiglie.Codice = Articolo.Famiglia LEFT OUTER JOIN " & _
                                    "(SELECT IDArticolo, GiacenzaTotale " & _
                                    "FROM Giacenza AS Giacenza_1 " & _
                                    "WHERE  (IDNegozio LIKE @IDNegozio)) AS Giacenza " & _
                                    "ON Articolo.IDArticolo = Giacenza.IDArticolo " & _
                                    If(CFGManager.MarchioGruppoFamigliaGerarchici, " WHERE (Articolo.Famiglia LIKE @PrefissoFamiglia + '%' OR ISNUll(Articolo.Famiglia,'')='')", "") & _
                                    " GROUP BY Articolo.Famiglia,ISNULL(Famiglie.Descrizione, Articolo.Famiglia)"
                frmSelezionaDati = New SelectDialog(MyCmd, visibleColsStartPos, cercaResi, idNegozio, False, False, True)
                frmSelezionaDati.ShowDialog(Me)

                If frmSelezionaDati.DialogResult = DialogResult.OK Then
                    If frmSelezionaDati.rigaSelezionata Is Nothing Then
                        Return Nothing
                    End If
                    strFamiglia = frmSelezionaDati.rigaSelezionata.Cells(0).Value.ToString
                    AggiungiParametroCodice(MyCmd, "@Famiglia", strFamiglia)
                Else
                    Return NESSUNA_SELEZIONE
                End If
            End If

            'SELEZIONE DELL'ARTICOLO
            If CFGManager.DisabilitaTagliaColore Then
                'Il codice scelto indica tutti gli articoli che hanno la taglia e colore a blanco
                MyCmd.CommandText = "SELECT Articolo.IdArticolo, Articolo.Articolo, Articolo.Descrizione, Articolo.Anno + Articolo.Stagione AS Stagione, Prezzo, SUM(ISNULL(Giacenza.GiacenzaTotale,0)) AS Giacenza" & _
                    " FROM (" & _
                            "SELECT Giacenza.IDArticolo, Giacenza.GiacenzaTotale FROM Giacenza " & _
                            "WHERE Giacenza.IDNegozio LIKE @IDNegozio" & _
                           ") AS Giacenza RIGHT OUTER JOIN Articolo ON Giacenza.IDArticolo = Articolo.IDArticolo " & _
                    " WHERE Articolo.Stato='" & Articolo.StatoArticolo2String(Articolo.StatoArticolo.Visibile) & "'" & _
                    If(strMarchio Is Nothing, "", "  AND Articolo.Marchio=@Marchio") & _
                    If(strReparto Is Nothing, "", " AND Articolo.Reparto=@Reparto") & _
                    If(strGruppo Is Nothing, "", " AND Articolo.Gruppo=@Gruppo") & _
                    If(strFamiglia Is Nothing, "", " AND Articolo.Famiglia=@Famiglia") & _
                    filtroSoloQuestiArticoli & _
                    "  GROUP BY Articolo.IdArticolo, Articolo.Articolo, Articolo.Descrizione, Articolo.Anno + Articolo.Stagione, Articolo.Prezzo ORDER BY Articolo, Descrizione "
                ' The article query returns IdArticolo, Articolo, Descrizione, Stagione, Prezzo
                ' and Giacenza; the internal ID is hidden, and the season column starts hidden.
                visColsTaglia = New Boolean() {False, True, True, False, True, True}
                If CFGManager.ChiediStagioneArticoli AndAlso CFGManager.DisabilitaStagione = False Then
                    ' Season is shown only when articles are asked for a season and seasons are
                    ' not disabled.
                    visColsTaglia(3) = True
                End If
                frmSelezionaDati = New SelectDialog(MyCmd, visColsTaglia, cercaResi, idNegozio, False, False, True)
                frmSelezionaDati.ShowDialog(Me)
                If frmSelezionaDati.DialogResult = DialogResult.OK Then
                    ' Without taglia/colore each row is a single article, so the dialog's ID is
                    ' returned directly, and the return details go back to the caller by
                    ' reference.
                    mioArtReso = frmSelezionaDati.ArticoloReso
                    strIDArticolo = frmSelezionaDati.IDArticoloSelezionato
                    Return strIDArticolo
                Else
                    Return NESSUNA_SELEZIONE
                End If
            Else
                ' Rows are grouped by article code and description, so variants sharing a code
                ' appear once with summed stock; the exact article is resolved afterwards.
                MyCmd.CommandText = "SELECT Articolo.Articolo, Articolo.Descrizione, SUM(ISNULL(Giacenza.GiacenzaTotale,0)) AS Giacenza" & _
                    " FROM (" & _
                            "SELECT Giacenza.IDArticolo, Giacenza.GiacenzaTotale FROM Giacenza " & _
                            "WHERE Giacenza.IDNegozio LIKE @IDNegozio" & _
                           ") AS Giacenza RIGHT OUTER JOIN Articolo ON Giacenza.IDArticolo = Articolo.IDArticolo " & _
                    " WHERE Articolo.Stato='" & Articolo.StatoArticolo2String(Articolo.StatoArticolo.Visibile) & "'" & _
                    If(strMarchio Is Nothing, "", "  AND Articolo.Marchio=@Marchio") & _
                    If(strReparto Is Nothing, "", " AND Articolo.Reparto=@Reparto") & _
                    If(strGruppo Is Nothing, "", " AND Articolo.Gruppo=@Gruppo") & _
                    If(strFamiglia Is Nothing, "", " AND Articolo.Famiglia=@Famiglia") & _
                    filtroSoloQuestiArticoli & _
                    " GROUP BY Articolo,Descrizione ORDER BY Articolo, Descrizione "
                visibleColsStartPos = VisibleColsArticolo
                frmSelezionaDati = New SelectDialog(MyCmd, visibleColsStartPos, cercaResi, idNegozio, False, False, True)
                frmSelezionaDati.ShowDialog(Me)
                If frmSelezionaDati.DialogResult = DialogResult.OK Then
                    strIDArticolo = frmSelezionaDati.ArticoloSelezionato
                    If Not strIDArticolo Is Nothing Then
                        ' The chosen code is resolved through the code search with no grid,
                        ' reusing the same return, store and filter options; its result, possibly
                        ' Nothing, becomes this method's result.
                        strIDArticolo = RicercaArticoloPerCodice(Nothing, strIDArticolo, "", cercaResi, idNegozio, soloQuestiArticoli, mioArtReso)
                    End If
                    Return strIDArticolo
                Else
                    Return NESSUNA_SELEZIONE
                End If
            End If
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmDorvoRio", "Errore in RicercaArticoloPerCodiceArticolo", ex)
            ' Failures are logged and return Nothing, the same value as an empty confirmation.
            Return Nothing
        Finally
        End Try

    End Function

#End Region

End Class
