Imports DorvoRio.Manager
Imports DorvoRio.fendalia.common

''' <summary>
''' Head office: sends the data to the chosen shops. For each one SyncManager.esportaDati writes its
''' package and FilesManager puts it on the shop's FTP folder; the shop's last send date is then
''' saved.
''' </summary>
Public Class viewExport

    ''' <summary>
    ''' Declared WithEvents so that SalvataggioInCorso can handle the manager's progress events.
    ''' </summary>
    Private WithEvents SM As SyncManager
    ''' <summary>
    ''' mNegozi and mScelta are rebuilt together by CaricaNegozi. Grid rows are matched back to
    ''' shops by IDNegozio.
    ''' </summary>
    Private mNegozi As List(Of NegoziManager.Negozio)
    Private mScelta As DataTable

    Public Sub New()
        InitializeComponent()
        SM = New SyncManager(frmDorvoRio.lstofThread)
    End Sub

    Private Sub viewExport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        CaricaNegozi()
        ' The "modified since" date starts at today and stays disabled until chkSoloModificati is
        ' ticked.
        ccDaData.Value = Today
        ccDaData.Enabled = False
        ' The main window's progress control is shown while this view is open. UnLoad hides it
        ' again and detaches itself from the unload event, so the handler runs once.
        frmDorvoRio.CCCAvanzamento1.Visible = True
        AddHandler frmDorvoRio.objCurrentView.UnloadedObjectView, AddressOf UnLoad
    End Sub

    ''' <summary>
    ''' The shops kept in sync, with the date of their last send.
    ''' </summary>
    Private Sub CaricaNegozi()
        mNegozi = New NegoziManager().ListaNegozi(True, False)
        mScelta = New DataTable("Negozi")
        ' Only the Invia column is editable. The other columns are marked read-only.
        mScelta.Columns.Add("Invia", GetType(Boolean))
        For Each c As String In {"IDNegozio", "Descrizione", "UltimoInvio"}
            mScelta.Columns.Add(c, GetType(String)).ReadOnly = True
        Next
        For Each n As NegoziManager.Negozio In mNegozi
            ' The last send date is shown in the current culture's short date-and-time format. A
            ' shop with no date gets an empty cell.
            mScelta.Rows.Add(False, n.IDNegozio, n.Descrizione, If(n.dataInvioAServer.HasValue, n.dataInvioAServer.Value.ToString("g"), ""))
        Next
        grdNegozi.DataSource = mScelta
        grdNegozi.RetrieveStructure()
    End Sub

    Private Sub UnLoad()
        RemoveHandler frmDorvoRio.objCurrentView.UnloadedObjectView, AddressOf UnLoad
        frmDorvoRio.CCCAvanzamento1.Visible = False
    End Sub

    Private Sub chkSoloModificati_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSoloModificati.CheckedChanged
        ccDaData.Enabled = chkSoloModificati.Checked
    End Sub

    Private Sub SalvataggioInCorso(ByVal Avanzamento As Integer, ByVal Totale As Integer) Handles SM.SalvataggioInCorso
        frmDorvoRio.PBAvanzamento.Minimum = 0
        ' Values are clamped so the progress bar never rejects them. For example, Totale -1 gives
        ' Maximum 0. Totale 100 with Avanzamento 120 gives Value 100.
        frmDorvoRio.PBAvanzamento.Maximum = Math.Max(Totale, 0)
        frmDorvoRio.PBAvanzamento.Value = Math.Max(0, Math.Min(Avanzamento, frmDorvoRio.PBAvanzamento.Maximum))
        ' DoEvents lets the UI repaint while the export runs on this thread.
        Application.DoEvents()
    End Sub

    Private Sub Esporta()
        ' Commits a pending cell edit so that a checkbox ticked just before clicking is counted.
        grdNegozi.UpdateData()
        ' A null Invia counts as not chosen.
        Dim scelti As List(Of String) = mScelta.AsEnumerable.Where(Function(r) Not r.IsNull("Invia") AndAlso CBool(r("Invia"))).Select(Function(r) r("IDNegozio").ToString).ToList
        If scelti.Count = 0 Then
            frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Return
        End If

        Dim errori As New List(Of String)
        Dim nm As New NegoziManager
        Try
            Me.Cursor = Cursors.WaitCursor
            btnEsporta.Enabled = False
            For Each negozio As NegoziManager.Negozio In mNegozi.Where(Function(n) scelti.Contains(n.IDNegozio))
                lblEsportazione.Text = "Esportazione " & negozio.ToString
                Application.DoEvents()
                Try
                    ' Strumenti > 'Forza invio al client tutti i dati da sincronizzare' sends every article, whatever is chosen here
                    Dim tutto As Boolean = frmDorvoRio.btnSincronizzaTutto.Checked
                    ' When the global "send everything" option is on, all articles are sent and
                    ' the without-catalogue and modified-since filters are turned off.
                    ' Date.MinValue is passed whenever there is no date filter.
                    Dim files As List(Of String) = SM.esportaDati(negozio, chkTuttiGliArticoli.Checked OrElse tutto, chkSenzaAnagrafica.Checked AndAlso Not tutto, chkSoloModificati.Checked AndAlso Not tutto, _
                                                                 If(chkSoloModificati.Checked AndAlso Not tutto, ccDaData.Value.Date, Date.MinValue))
                    Dim fm As New FilesManager(CFGManager.FilesSrcPath, CFGManager.FTPPath)
                    ' A failed FTP upload is recorded as an error for that shop, and its send date
                    ' is left untouched.
                    If fm.putFTPFiles(files, negozio, FilesManager.TipoChiamante.Server) Then
                        ' The send date is saved only when the shop already has one later than
                        ' Date.MinValue.
                        If negozio.dataInvioAServer.HasValue AndAlso negozio.dataInvioAServer.Value > Date.MinValue Then
                            nm.ImpostaDataInvioAServer(negozio, negozio.dataInvioAServer.Value, False)
                        End If
                    Else
                        errori.Add(negozio.IDNegozio & ": invio FTP non riuscito")
                    End If
                Catch ex As Exception
                    MyLog.SystemError("viewExport", "Esportazione fallita per il negozio " & negozio.IDNegozio, ex)
                    ' The inner exception's message is preferred when present. Each shop fails on
                    ' its own, and the loop continues with the next one.
                    errori.Add(negozio.IDNegozio & ": " & If(ex.InnerException Is Nothing, ex.Message, ex.InnerException.Message))
                End Try
            Next
        Finally
            lblEsportazione.Text = ""
            frmDorvoRio.PBAvanzamento.Value = 0
            btnEsporta.Enabled = True
            Me.Cursor = Cursors.Default
        End Try

        If errori.Count = 0 Then
            frmMsgBox.MostraMessaggio("Esportazione completata con successo!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        Else
            MyLog.UserError("viewExport", "Esportazione completata con errori: " & String.Join("; ", errori), Nothing)
            frmMsgBox.MostraMessaggio("Esportazione completata con errori:" & vbCrLf & String.Join(vbCrLf, errori), frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        End If
        ' Reloading shows the updated send dates and clears every Invia tick.
        CaricaNegozi()
    End Sub

    Private Sub Uscita()
        frmDorvoRio.objCurrentView.UnloadObjectView()
    End Sub

    Private Sub btnEsporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsporta.Click
        Esporta()
    End Sub

    Private Sub btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        Uscita()
    End Sub

    Private Sub cmdViewManager_CommandClick(ByVal sender As System.Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewManager.CommandClick
        ' The toolbar commands run the same routines as the buttons.
        Select Case e.Command.Key
            Case "cmdEsporta"
                Esporta()
            Case "Esci"
                Uscita()
        End Select
    End Sub

End Class
