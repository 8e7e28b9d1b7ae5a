Imports System.Data.Common
Imports DorvoRio.Manager
Imports DorvoRio.fendalia.common

Partial Public Class viewArticoli
    Inherits viewBase

    ''' <summary>
    ''' Sets up the season filter from the commercial seasons and the current season, then shows
    ''' the active articles. init is set last, so the filters reload the list only from then on.
    ''' </summary>
    Private Sub viewArticoli_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        mStatoArticolo = ArticoliManager.Articolo.StatoArticolo.Visibile
        Try
            cmbStagioneCorrente.Items.Clear()
            cmbStagioneCorrente.DisplayMember = "Descrizione"
            cmbStagioneCorrente.ValueMember = "Codice"
            For Each st As DesvarManager.DesVar In New DesvarManager().leggi("STAGIONECOMM", "")
                cmbStagioneCorrente.Items.Add(st)
            Next
            If frmDorvoRio.VerificaStagioneImpostata(CFGManager.StagioneCorrente) Then
                cmbStagioneCorrente.SelectedValue = CFGManager.StagioneCorrente.Substring(0, 2)
                edAnnoStagione.Value = CInt(frmDorvoRio.annostagioneCorrente)
            End If
        Catch ex As Exception
            MyLog.SystemError("viewArticoli", "Errore in caricamento stagioni", ex)
        End Try
        UIGBoxStagione.Visible = Not CFGManager.DisabilitaStagione
        init = True
        VisualizzaDati(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Loads the articles in the state chosen (mStatoArticolo) into the grid. With "con anomalie"
    ''' ticked only the articles matching the anomaly filter are listed; a filter passed in takes
    ''' its place. The given article, if any, becomes the current row.
    ''' </summary>
    Private Sub VisualizzaDati(ByVal IDArticoloSelezionato As String, ByVal filtroAnomalie As String)
        If filtroAnomalie Is Nothing AndAlso chkConAnomalie.Checked Then filtroAnomalie = strAnomalieArticolo
        Dim cmd As DbCommand = MyCastDB.NuovoCommand("SELECT IDArticolo, Articolo, Taglia, Colore, Descrizione, Anno, Stagione, Collezione, Marchio, Reparto, Gruppo, Famiglia, Sesso, " &
                                                     "Tipologia, Linea, Fascia, Continuativo, Fornitore, Costo, Prezzo, Stato, StatoPrezzo, StatoPrezzoClient, LockArticolo, Iva " &
                                                     "FROM Articolo WHERE Stato = @Stato" & If(filtroAnomalie <> "", " AND " & filtroAnomalie, "") & " ORDER BY Articolo, Colore, Taglia")
        cmd.Parameters.Add(MyCastDB.NuovoParametro("@Stato", MyCastDB.tipiDati.Testo, 10))
        cmd.Parameters("@Stato").Value = mStatoArticolo.ToString
        Dim articoli As New DataTable("Articolo")
        Try
            Cursor.Current = Cursors.WaitCursor
            Using cnn As DbConnection = SQLDatabase.getNewOpenConnection
                cmd.Connection = cnn
                cmd.CommandTimeout = CFGManager.RptTimeoutComandoSql
                MyCastDB.NuovoDataAdapter(cmd).Fill(articoli)
            End Using
            ArticoloBindingSource.DataSource = articoli
            grdArticoli.Refetch()
            If IDArticoloSelezionato IsNot Nothing Then
                grdArticoli.Find(grdArticoli.RootTable.Columns("IDArticolo"), Janus.Windows.GridEX.ConditionOperator.Equal, IDArticoloSelezionato, -1, 1)
            End If
            lblNrArticoli.Text = "(" & grdArticoli.GetDataRows.Length & " articoli)"
        Catch ex As Exception
            MyLog.SystemError("viewArticoli", "Errore in caricamento articoli", ex)
            frmMsgBox.MostraMessaggio("Errore in caricamento articoli: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Writes the visible articles of one commercial season (key and year, as "PE2024": A/I,
    ''' P/E, or C for the continuative ones whatever the year), of one brand or of all when it is
    ''' empty, to a temporary article list file (article;1 per line) and returns its name, or ""
    ''' when the season has no article.
    ''' </summary>
    Public Shared Function CaricaArticoliDaDB(ByVal StagioneAnno As String, ByVal Marchio As String) As String
        Dim chiave As String = StagioneAnno.Substring(0, 2).ToUpper
        Dim cmd As DbCommand = MyCastDB.NuovoCommand("SELECT IDArticolo FROM Articolo WHERE Stato = @Stato AND (Stagione = @Stag1 OR Stagione = @Stag2)" &
                                                     If(chiave = "CC", "", " AND Anno = @Anno") & If(Marchio <> "", " AND Marchio = @Marchio", "") & " ORDER BY Articolo, Colore, Taglia")
        cmd.Parameters.Add(MyCastDB.NuovoParametro("@Stato", MyCastDB.tipiDati.Testo, 10))
        cmd.Parameters.Add(MyCastDB.NuovoParametro("@Stag1", MyCastDB.tipiDati.Testo, 5))
        cmd.Parameters.Add(MyCastDB.NuovoParametro("@Stag2", MyCastDB.tipiDati.Testo, 5))
        cmd.Parameters.Add(MyCastDB.NuovoParametro("@Anno", MyCastDB.tipiDati.Testo, 5))
        cmd.Parameters.Add(MyCastDB.NuovoParametro("@Marchio", MyCastDB.tipiDati.Testo, 5))
        cmd.Parameters("@Stato").Value = ArticoliManager.Articolo.StatoArticolo.Visibile.ToString
        cmd.Parameters("@Stag1").Value = chiave.Substring(0, 1)
        cmd.Parameters("@Stag2").Value = chiave.Substring(1, 1)
        cmd.Parameters("@Anno").Value = StagioneAnno.Substring(StagioneAnno.Length - 2)
        cmd.Parameters("@Marchio").Value = Marchio
        Dim righe As New List(Of String)
        Using cnn As DbConnection = SQLDatabase.getNewOpenConnection
            cmd.Connection = cnn
            Using dr As DbDataReader = cmd.ExecuteReader
                While dr.Read
                    righe.Add(dr.GetString(0) & ";1")
                End While
            End Using
        End Using
        If righe.Count = 0 Then Return ""
        Dim nomeFile As String = IO.Path.GetTempFileName
        IO.File.WriteAllLines(nomeFile, righe)
        Return nomeFile
    End Function

End Class
