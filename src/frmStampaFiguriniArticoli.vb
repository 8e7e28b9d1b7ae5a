''' <summary>
''' A modal dialog that gathers print options: which grouping codes to use and two yes/no flags. On
''' load it reads the last saved choices from Stampe.xml, fills the grouping grid with the codes the
''' configuration allows, and ticks the saved ones. On OK it reads the ticked rows and the
''' checkboxes back into the fields, writes them to the XML file and closes with DialogResult.OK, so
''' the caller can read the read-only properties. Cancel closes without saving.
''' </summary>
Public Class frmStampaFiguriniArticoli

    Private bUsaFiltriGenerali As Boolean
    Private bSoloConFigurini As Boolean
    ''' <summary>
    ''' Grouping codes joined by "-", for example "Marchio-Reparto". It is set from the XML on load
    ''' and replaced when OK is pressed.
    ''' </summary>
    Private mRaggruppaPer As String = Nothing


    Public ReadOnly Property usaFiltriGenerali() As Boolean
        Get
            Return bUsaFiltriGenerali
        End Get
    End Property

    Public ReadOnly Property SoloConFigurini() As Boolean
        Get
            Return bSoloConFigurini
        End Get
    End Property

    Public ReadOnly Property RaggruppaPer() As String
        Get
            Return mRaggruppaPer
        End Get
    End Property

    Private Sub frmStampaFiguriniArticoli_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Cursor.Current = Cursors.WaitCursor
            Cursor = Cursors.WaitCursor
            ' The owner is assigned before CenterToParent so the dialog centers over that form.
            Me.Owner = frmDorvoRio
            frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
            Me.CenterToParent()

            ' This must run before the grid rows are ticked and the checkboxes are set, because
            ' both read the fields it fills.
            CaricaImpostazioniDaXml()
            Dim Raggruppamenti As New List(Of fendalia.common.DesvarManager.DesVar)
            ' Marchio is always offered. Each other code is added only when its configuration flag
            ' is False; Fascia depends on DisabilitaTagliaColore.
            Raggruppamenti.Add(New fendalia.common.DesvarManager.DesVar("GRUPPO", "Marchio", "Marchio", "", ""))

            If Manager.CFGManager.DisabilitaTagliaColore = False Then
                Raggruppamenti.Add(New fendalia.common.DesvarManager.DesVar("GRUPPO", "Fascia", "Fascia", "", ""))
            End If
            If Manager.CFGManager.DisabilitaReparto = False Then
                Raggruppamenti.Add(New fendalia.common.DesvarManager.DesVar("GRUPPO", "Reparto", "Reparto", "", ""))
            End If
            If Manager.CFGManager.DisabilitaGruppo = False Then
                Raggruppamenti.Add(New fendalia.common.DesvarManager.DesVar("GRUPPO", "Gruppo", "Gruppo", "", ""))
            End If
            If Manager.CFGManager.DisabilitaFamiglia = False Then
                Raggruppamenti.Add(New fendalia.common.DesvarManager.DesVar("GRUPPO", "Famiglia", "Famiglia", "", ""))
            End If

            grdRaggruppamento.DataSource = Raggruppamenti

            ' For example, "Marchio-Reparto" becomes {"Marchio","Reparto"}. A saved code with no
            ' matching grid row, such as Reparto when reparti are disabled, ticks nothing and is
            ' ignored.
            Dim g = Split(RaggruppaPer, "-").ToList
            For Each rw As Janus.Windows.GridEX.GridEXRow In grdRaggruppamento.GetRows
                If g.Contains(CStr(rw.Cells("Codice").Value)) Then
                    rw.CheckState = Janus.Windows.GridEX.RowCheckState.Checked
                End If
            Next

            chkSoloFigurini.Checked = bSoloConFigurini
            chkIncludiFiltri.Checked = bUsaFiltriGenerali

        Catch ex As Exception
            ' A failure is logged and the dialog still opens with whatever had loaded up to that
            ' point.
            fendalia.common.MyLog.SystemError("frmStampaFiguriniArticoli", "Errore nell'apertura della finestra di richiesta stampa.", ex)
        Finally
            Cursor.Current = Cursors.Default
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        AvviaStampa()
    End Sub

    Private Sub btnAnnulla_Click(sender As Object, e As EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub AvviaStampa()
        Try
            Cursor.Current = Cursors.WaitCursor
            Cursor = Cursors.WaitCursor

            Dim raggr As New List(Of String)
            Try
                ' The codes follow grid row order, so ticking Gruppo and Marchio gives
                ' "Marchio-Gruppo". With nothing ticked the result is an empty string.
                If grdRaggruppamento.GetCheckedRows.Count > 0 Then
                    For Each gr As Janus.Windows.GridEX.GridEXRow In grdRaggruppamento.GetCheckedRows
                        raggr.Add(CStr(gr.Cells("Codice").Value))
                    Next
                End If
                mRaggruppaPer = String.Join("-", raggr.ToArray)
            Catch ex As Exception
                ' If reading the grid fails, mRaggruppaPer keeps its previous value and the dialog
                ' still saves and closes.
                fendalia.common.MyLog.SystemError("frmStampaFiguriniArticoli", "Errore nella lettura dei raggruppamenti", ex)
            End Try

            bUsaFiltriGenerali = chkIncludiFiltri.Checked
            bSoloConFigurini = chkSoloFigurini.Checked
            ' The choices are saved before closing so the next opening restores them. A save error
            ' is logged inside and does not stop the OK result.
            SalvaImpostazioniInXml()
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()

        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmStampaFiguriniArticoli", "Errore in avvio stampa Figurini Articoli", ex)
            frmMsgBox.MostraMessaggio("Errore in avvio stampa Figurini Articoli.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            Cursor.Current = Cursors.Default
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub CaricaImpostazioniDaXml()
        Dim xFile As New fendalia.common.XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
        Try
            ' The third argument is the default used when the node is absent. A failing CBool
            ' skips the remaining fields, which keep their earlier values.
            mRaggruppaPer = xFile.GetNodeDefault("stampaFiguriniArticolo", "grdRaggruppaPer", "Marchio-Reparto")
            bSoloConFigurini = CBool(xFile.GetNodeDefault("stampaFiguriniArticolo", "chkSoloFigurini", "True"))
            bUsaFiltriGenerali = CBool(xFile.GetNodeDefault("stampaFiguriniArticolo", "chkUsaFiltri", "False"))
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmStampaFiguriniArticoli", "Errore nel caricamento delle impostazioni da Stampe.xml ", ex)
        Finally
            xFile = Nothing
        End Try
    End Sub

    Private Sub SalvaImpostazioniInXml()
        Dim xFile As New fendalia.common.XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
        Try
            xFile.SetNodeValue("stampaFiguriniArticolo", "grdRaggruppaPer", mRaggruppaPer.ToString)
            ' Boolean.ToString writes "True" or "False", which CBool reads back on the next load.
            xFile.SetNodeValue("stampaFiguriniArticolo", "chkSoloFigurini", bSoloConFigurini.ToString)
            xFile.SetNodeValue("stampaFiguriniArticolo", "chkUsaFiltri", bUsaFiltriGenerali.ToString)
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmStampaFiguriniArticoli", "Errore nel salvataggio delle impostazioni su Stampe.xml ", ex)
        Finally
            xFile = Nothing
        End Try
    End Sub

    Private Sub btnFiltri_Click(sender As Object, e As EventArgs) Handles btnFiltri.Click
        ' Pending window messages are processed before the modal filter dialog opens.
        Application.DoEvents()
        Dim wndFiltro As New frmFiltroGenerale
        wndFiltro.ShowDialog(Me)
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here. Its
        ' result is not read by this dialog.
        wndFiltro.Dispose()
    End Sub
End Class
