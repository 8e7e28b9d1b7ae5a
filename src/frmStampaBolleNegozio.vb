' Dialog that collects the options for printing shop delivery notes and returns them to the caller
' through read-only properties after it closes with OK. Load restores the last-used choices from
' the stampaBolle section of ConfigurationFiles\Stampe.xml and fills the store grid, the season
' combo and the dates. Shown then sorts the grid and loads the causale list. OK runs AvviaStampa,
' which needs at least one checked store. It turns the controls into the report name, date
' strings, season parts and a semicolon-joined extra filter, writes the choices back to the same
' XML and closes with DialogResult OK, while Cancel closes without saving anything.
Imports DorvoRio.Manager
Imports DorvoRio.Manager.NegoziManager
Imports DorvoRio.fendalia.common

Public Class frmStampaBolleNegozio

    ''' <summary>
    ''' IDs of the stores checked in the grid, taken from the second cell of each row; stays Nothing
    ''' until OK has been pressed.
    ''' </summary>
    Private mIDNegozi As List(Of String) = Nothing
    Private TipoStampa As String
    Private strNomeStampa, strFiltroAgg As String
    Private sRaggruppaPer As String
    ''' <summary>
    ''' Short date strings, or "" when the matching date box is unchecked; before OK they hold
    ''' whatever the constructor received.
    ''' </summary>
    Private dtaA As String = Nothing, dtaDA As String = Nothing
    Private bUsaFiltriGenerali As Boolean
    Private mAnno As String
    Private mStagione As String
    Private bAData As Boolean
    Private bDaData As Boolean
    Private mAData As Date
    Private mDaData As Date
    Private sCausale As String
    Private mStampaComeMittente As Boolean

    ''' <summary>
    ''' These properties are meant to be read by the caller after the dialog returns OK, because
    ''' AvviaStampa is what fills them from the controls.
    ''' </summary>
    Public ReadOnly Property usaFiltriGenerali() As Boolean
        Get
            Return bUsaFiltriGenerali
        End Get
    End Property

    Public ReadOnly Property dataDa() As String
        Get
            Return dtaDA
        End Get
    End Property

    Public ReadOnly Property dataA() As String
        Get
            Return dtaA
        End Get
    End Property

    Public ReadOnly Property Anno() As String
        Get
            Return Me.mAnno
        End Get
    End Property

    Public ReadOnly Property Stagione() As String
        Get
            Return Me.mStagione
        End Get
    End Property

    Public ReadOnly Property NomeStampa() As String
        Get
            Return strNomeStampa
        End Get
    End Property

    Public ReadOnly Property FiltroAggiuntivo() As String
        Get
            Return strFiltroAgg
        End Get
    End Property

    Public ReadOnly Property IDNegozio() As List(Of String)
        Get
            Return mIDNegozi
        End Get
    End Property

    Public ReadOnly Property RaggruppaPer() As String
        Get
            Return sRaggruppaPer
        End Get
    End Property

    Public ReadOnly Property Causale() As String
        Get
            Return sCausale
        End Get
    End Property

    Private Sub caricaRaggruppamento()

        cmbRaggruppaPer.Items.Clear()
        cmbRaggruppaPer.Items.Add("Bolla", "bolla")
        cmbRaggruppaPer.Items.Add("Negozio Destinazione", "destinazione")
        cmbRaggruppaPer.Items.Add("Cliente Destinatario", "destinatario")

    End Sub

    Private Sub CaricaNegozi()

        Dim listaNeg As List(Of Negozio)
        With New NegoziManager
            If CFGManager.Modalita.ToUpper = "SERVER" AndAlso CFGManager.IDNegozio.ToUpper = "SERVER" Then
                listaNeg = .ListaNegozi(False, False)
            Else
                listaNeg = New List(Of Negozio)
                listaNeg.Add(.leggiNegozio(CFGManager.IDNegozio))
            End If
            Me.grdNegozi.DataSource = listaNeg
            If grdNegozi.GetRows.Length > 0 Then
                .ImpostaSelezionatiSuGriglia(Me.grdNegozi, Me.grdNegozi.CurrentTable.Columns("Negozio").Index)
            End If
            listaNeg = Nothing
        End With
    End Sub


    Private Sub frmStampaBolleNegozio_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            Cursor.Current = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor

            ' Makes the main form the owner and registers this form with its visual style manager
            ' so it gets the same look.
            Me.Owner = frmDorvoRio
            frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

            Me.CenterToParent()
            TipoStampa = Me.optStampaArticolo.Name
            viewReports.CaricaNegozi(grdNegozi)

            caricaRaggruppamento()


            CaricaImpostazioniDaXml()

            Me.cmbStagione.DataMember = "table"
            Me.cmbStagione.DataSource = viewReports.caricaAnnoStagioneDaMovimenti(Nothing)
            Me.cmbStagione.DisplayMember = "AnnoStagione"
            Me.cmbStagione.ValueMember = "AnnoStagione"

            Try
                ' The combo value is the year followed by the season letter, the same layout
                ' AvviaStampa splits apart; if no entry matches, the previous selection is kept.
                Me.cmbStagione.SelectedValue = mAnno & mStagione
            Catch ex As Exception

            End Try

            '---------------------------------------------------------------------------------------------------------
            Dim d As Date = Nothing
            '---------------------------------------------------------------------------------------------------------
            'Carica le date da e a della ricerca
            '---------------------------------------------------------------------------------------------------------
            If mDaData.Year = 1 Then
                ' Date.TryParse leaves Date.MinValue (year 1) when the saved value can't be read,
                ' so this branch supplies a default start date: the first day of the previous
                ' month.
                Dim TS As TimeSpan
                If Now.Month = 1 Then
                    ' January must roll back to December of the previous year, because Now.Month -
                    ' 1 would be 0 and New Date would throw.
                    TS = Now() - New Date(Now.Year - 1, 12, 1)
                Else
                    TS = Now() - New Date(Now.Year, Now.Month - 1, 1)
                End If
                ' Now minus the span back to the first day of the previous month gives that day;
                ' for example a 15 March start yields 1 February, and .Date drops the time.
                mDaData = (Now() - TS).Date
            End If
            dtaDaData.Value = mDaData
            dtaDaData.Checked = bDaData

            ' Same MinValue check for the end date, which defaults to today.
            If mAData.Year = 1 Then mAData = Now().Date
            dtaAData.Value = mAData
            dtaAData.Checked = bAData
            '---------------------------------------------------------------------------------------------------------
            '---------------------------------------------------------------------------------------------------------
            Me.intAnnoDocumento.Value = Now().Year
            ' The document year is only used once a document number is typed;
            ' txtNumeroDocumento_TextChanged enables it.
            Me.intAnnoDocumento.Enabled = False

            ' When size/colour handling is turned off, that option is hidden, the article option
            ' takes its place, and a saved size/colour choice falls back to the article print.
            If CFGManager.DisabilitaTagliaColore Then
                Me.optStampaTagliaColore.Visible = False
                Me.optStampaArticolo.Left = Me.optStampaTagliaColore.Left
                If TipoStampa = Me.optStampaTagliaColore.Name Then
                    TipoStampa = Me.optStampaArticolo.Name
                End If
            End If
            ' TipoStampa holds the name of an option control, so it is matched against the
            ' controls' names; anything unknown selects the article print.
            Select Case TipoStampa
                Case Me.optStampaTagliaColore.Name
                    Me.optStampaTagliaColore.Checked = True
                Case Me.optStampaDocumento.Name
                    Me.optStampaDocumento.Checked = True
                Case Else
                    Me.optStampaArticolo.Checked = True
            End Select

            Me.chkStampaComeMittente.Checked = mStampaComeMittente

            Me.chkIncludiFiltri.Checked = bUsaFiltriGenerali
            Me.cmbRaggruppaPer.SelectedValue = sRaggruppaPer
            ' A saved grouping that isn't in the list leaves no item selected, so the first entry
            ' ("Bolla") is used instead.
            If cmbRaggruppaPer.SelectedItem Is Nothing Then Me.cmbRaggruppaPer.SelectedIndex = 0

            ' The causale list is only filled in the Shown handler, which repeats this assignment
            ' once the list is bound.
            Try
                cmbCausale.SelectedValue = sCausale
            Catch ex As Exception
                cmbCausale.SelectedValue = ""
            End Try

        Catch ex As Exception
            ' Errors while loading are only logged; the form still opens with whatever was set
            ' before the failure.
            MyLog.SystemError("frmStampaBolleNegozio", "Errore nell'apertura della finestra di richiesta stampa.", ex)
        Finally
            Cursor.Current = Cursors.Default
            Me.Cursor = Cursors.Default
        End Try


    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'avvio della stampa
        AvviaStampa()
    End Sub

    Private Function RitornaListaNegozi() As List(Of String)
        Dim mLista As New List(Of String)
        For Each mRiga As Janus.Windows.GridEX.GridEXRow In grdNegozi.GetCheckedRows
            ' The store ID is read by position from the second cell, so this depends on the grid's
            ' column order.
            mLista.Add(mRiga.Cells(1).Value.ToString)
        Next
        Return mLista
    End Function

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub AvviaStampa()
        Try
            Cursor.Current = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor


            ' The selection is rebuilt from the grid on every OK click, so it always reflects the
            ' current check marks.
            mIDNegozi = RitornaListaNegozi()


            Dim mNegozioMan As New NegoziManager
            ' The checked IDs are passed to NegoziManager before the count check, so an empty
            ' selection is recorded there too.
            mNegozioMan.setSelezionati(mIDNegozi)
            mNegozioMan = Nothing

            If mIDNegozi.Count > 0 Then

                'valutare che tipo di stampa deve fare
                If optStampaDocumento.Checked Then
                    TipoStampa = "optStampaDocumento"

                    strNomeStampa = "BolleNegozioViaggio"
                ElseIf optStampaArticolo.Checked Then
                    TipoStampa = "optStampaArticolo"
                    strNomeStampa = "BolleNegozioArticolo"
                ElseIf optStampaTagliaColore.Checked Then
                    TipoStampa = "optStampaTagliaColore"
                    strNomeStampa = "BolleNegozioTaglia"
                End If

                If dtaDaData.Checked Then
                    dtaDA = dtaDaData.Value.ToShortDateString
                Else
                    dtaDA = ""
                End If

                If dtaAData.Checked Then
                    dtaA = dtaAData.Value.ToShortDateString
                Else
                    dtaA = ""
                End If

                ' Hides the dialog and lets pending paint messages run so it disappears before the
                ' remaining work and the XML save.
                Me.Visible = False

                System.Windows.Forms.Application.DoEvents()

                ' The season value is split into a two-character year and a one-character season,
                ' e.g. "ABC" gives Anno "AB" and Stagione "C"; shorter or missing values clear
                ' both.
                If cmbStagione.SelectedItem IsNot Nothing AndAlso cmbStagione.SelectedItem.Value.ToString.Length > 2 Then
                    mAnno = cmbStagione.SelectedItem.Value.ToString.Substring(0, 2)
                    mStagione = cmbStagione.SelectedItem.Value.ToString.Substring(2, 1)
                Else
                    mAnno = ""
                    mStagione = ""
                End If

                ' The date values are kept even when a box is unchecked, so the next opening
                ' restores both the dates and their check state.
                mDaData = dtaDaData.Value
                bDaData = dtaDaData.Checked
                mAData = dtaAData.Value
                bAData = dtaAData.Checked

                bUsaFiltriGenerali = Me.chkIncludiFiltri.Checked

                mStampaComeMittente = Me.chkStampaComeMittente.Checked


                If cmbRaggruppaPer.SelectedValue IsNot Nothing Then
                    sRaggruppaPer = cmbRaggruppaPer.SelectedValue.ToString
                End If

                ' An unbound or empty causale selection becomes "" rather than Nothing.
                sCausale = If(cmbCausale.SelectedValue, "").ToString
                ' The extra filter has five ";"-separated parts: document number, document year
                ' (empty unless a number was typed), grouping, "True"/"False" for print-as-sender,
                ' and the causale code, e.g. "123;<year>;bolla;True;" plus the code.
                Me.strFiltroAgg = Me.txtNumeroDocumento.Text & ";" & IIf(intAnnoDocumento.Enabled, intAnnoDocumento.Value, "") & _
                                  ";" & Me.sRaggruppaPer & ";" & mStampaComeMittente & ";" & sCausale

                SalvaImpostazioniInXml()

                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()

            Else
                ' No store checked: the form stays open and nothing is saved.
                frmMsgBox.MostraMessaggio("Selezionare prima almeno un negozio", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End If

        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore nell'impostazione dei dati di richiesta stampa.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            MyLog.SystemError("frmStampaBolleNegozio", "Errore nell'impostazione dei dati di richiesta stampa.", ex)
        Finally
            Cursor.Current = Cursors.Default
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' The optional dates only seed dataDa/dataA; AvviaStampa overwrites them on OK.
    ''' </summary>
    Public Sub New(Optional ByRef DaData As String = Nothing, Optional ByRef AData As String = Nothing)
        MyBase.New()
        InitializeComponent()

        dtaDA = DaData
        dtaA = AData

    End Sub

    ''' <summary>
    ''' Opens the general filter dialog modally; whether the caller applies those filters is
    ''' reported through usaFiltriGenerali, taken from chkIncludiFiltri.
    ''' </summary>
    Private Sub btnFiltri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFiltri.Click
        Application.DoEvents()
        With New frmFiltroGenerale
            .ShowDialog(Me)
            .Dispose()
        End With
    End Sub

    Private Sub grdNegozi_RowCheckStateChanged(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowCheckStateChangeEventArgs) Handles grdNegozi.RowCheckStateChanged
        grdNegozi.Refresh()
    End Sub

    Private Sub frmStampaBolleNegozio_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            Cursor.Current = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor

            ' Sorts chosen stores ("Scelto") to the top, then by city, and moves to the first row.
            grdNegozi.RootTable.SortKeys.Clear()
            grdNegozi.RootTable.SortKeys.Add("Scelto", Janus.Windows.GridEX.SortOrder.Descending)
            grdNegozi.RootTable.SortKeys.Add("Citta", Janus.Windows.GridEX.SortOrder.Ascending)
            grdNegozi.Refresh()
            grdNegozi.MoveFirst()

            'Carico le causali 
            Dim DM As New fendalia.common.DesvarManager
            Dim listaC As List(Of fendalia.common.DesvarManager.DesVar) = DM.leggi("CAUSALE", "")
            ' Adds an empty causale so "no causale" can be selected; it matches the "" default
            ' loaded from the XML.
            listaC.Add(New fendalia.common.DesvarManager.DesVar("CAUSALE", "", "", "", ""))
            ' In CLIENT mode, causali whose Lingue field has a fourth ";"-part containing "P" are
            ' dropped. They are collected first and removed afterwards because removing items from
            ' listaC while looping over it would throw.
            If CFGManager.Modalita.ToUpper = "CLIENT" Then
                Dim lista2 As New List(Of fendalia.common.DesvarManager.DesVar)
                For Each C As fendalia.common.DesvarManager.DesVar In listaC
                    Dim sC As List(Of String) = C.Lingue.Split(";"c).ToList
                    If sC.Count > 3 Then
                        If sC.Item(3).Contains("P") Then
                            lista2.Add(C)
                        End If
                    End If
                Next
                For Each C2 As fendalia.common.DesvarManager.DesVar In lista2
                    listaC.Remove(C2)
                Next
            End If
            ' The combo is cleared before binding so only the new list is shown; the saved causale
            ' is then selected, with "" as fallback.
            Me.cmbCausale.Items.Clear()
            Me.cmbCausale.DisplayMember = "Descrizione"
            Me.cmbCausale.ValueMember = "Codice"
            Me.cmbCausale.DataSource = listaC
            Try
                cmbCausale.SelectedValue = sCausale
            Catch ex As Exception
                cmbCausale.SelectedValue = ""
            End Try
            DM = Nothing

        Finally
            Cursor.Current = Cursors.Default
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub CaricaImpostazioniDaXml()
        ' Settings live in the stampaBolle section of Stampe.xml under the application folder; the
        ' key names must match those in SalvaImpostazioniInXml.
        Dim F As New fendalia.common.XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
        Try
            'carica valori su xml
            mAnno = F.GetNodeDefault("stampaBolle", "Anno", CFGManager.StagioneCorrente.Substring(4, 2))
            mStagione = F.GetNodeDefault("stampaBolle", "Stagione", CFGManager.StagioneCorrente.Substring(0, 1))
            Date.TryParse(F.GetNodeDefault("stampaBolle", "dtDaData", Now.ToShortDateString), mDaData)
            Date.TryParse(F.GetNodeDefault("stampaBolle", "dtAData", Now.ToShortDateString), mAData)
            ' CBool throws on text other than a Boolean or a number, which likewise stops loading
            ' at this point.
            bDaData = CBool(F.GetNodeDefault("stampaBolle", "chkDaData", "False"))
            bAData = CBool(F.GetNodeDefault("stampaBolle", "chkAData", "False"))
            TipoStampa = F.GetNodeDefault("stampaBolle", "TipoStampa", "optStampaArticolo")

            bUsaFiltriGenerali = CBool(F.GetNodeDefault("stampaBolle", "chkUsaFiltri", "False"))
            sRaggruppaPer = F.GetNodeDefault("stampaBolle", "RaggruppaPer", "bolla")
            ' The key named chkSoloBolleInUscita stores the print-as-sender flag and defaults to
            ' True.
            mStampaComeMittente = CBool(F.GetNodeDefault("stampaBolle", "chkSoloBolleInUscita", "True"))
            sCausale = F.GetNodeDefault("stampaBolle", "causale", "")

        Catch ex As Exception
            MyLog.SystemError("frmstampaBolle", "Errore nel caricamento delle impostazioni da Stampe.xml ", ex)
        Finally
            F = Nothing
        End Try
    End Sub

    Private Sub SalvaImpostazioniInXml()
        Dim F As New fendalia.common.XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
        Try
            'salva valori su xml
            F.SetNodeValue("stampaBolle", "Anno", mAnno)
            F.SetNodeValue("stampaBolle", "Stagione", mStagione)
            ' Dates are saved as short date strings in the current culture;
            ' CaricaImpostazioniDaXml reads them back with Date.TryParse.
            F.SetNodeValue("stampaBolle", "dtDaData", mDaData.ToShortDateString)
            F.SetNodeValue("stampaBolle", "dtAData", mAData.ToShortDateString)
            F.SetNodeValue("stampaBolle", "chkDaData", bDaData.ToString)
            F.SetNodeValue("stampaBolle", "chkAData", bAData.ToString)
            F.SetNodeValue("stampaBolle", "chkUsaFiltri", bUsaFiltriGenerali.ToString)
            F.SetNodeValue("stampaBolle", "TipoStampa", TipoStampa)
            F.SetNodeValue("stampaBolle", "RaggruppaPer", sRaggruppaPer)
            F.SetNodeValue("stampaBolle", "chkSoloBolleInUscita", mStampaComeMittente.ToString)
            F.SetNodeValue("stampaBolle", "causale", sCausale)

        Catch ex As Exception
            MyLog.SystemError("frmstampaBolle", "Errore nel salvataggio delle impostazioni su Stampe.xml ", ex)
        Finally
            F = Nothing
        End Try
    End Sub

    Private Sub txtNumeroDocumento_TextChanged(sender As Object, e As EventArgs) Handles txtNumeroDocumento.TextChanged
        Me.intAnnoDocumento.Enabled = txtNumeroDocumento.Text <> ""
    End Sub

    Private Sub uiMainPanelContainer_Click(sender As Object, e As EventArgs) Handles uiMainPanelContainer.Click

    End Sub
End Class
