' Dialog that gathers the options for a stock report and saves them for the next use. Load fills
' the order, year and season lists and the store grid, then applies the settings read from
' Stampe.xml. OK runs AvviaStampa, which reads the checked stores and builds the report name and
' the packed year/season/order string. It stores the settings, writes them back to the XML file
' and closes with DialogResult.OK. The caller then reads the results through the read-only
' properties; a cancelled dialog leaves them at their constructor values.
Imports System.Data.OleDb
Imports log4net
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms
Imports System.Data.SqlClient
Imports DorvoRio.Manager

Public Class frmStampaGiacenza

    ''' <summary>
    ''' Checked store IDs. Stays Nothing until AvviaStampa runs, so callers should check
    ''' DialogResult before reading IDNegozio.
    ''' </summary>
    Dim mIDNegozi As List(Of String) = Nothing
    ''' <summary>
    ''' Holds the Name of the chosen report radio button; Load matches it against each control's
    ''' Name to restore the choice, and any other value selects the article report.
    ''' </summary>
    Dim TipoStampa As String
    ''' <summary>
    ''' strApp is the report name exposed as App; strCampo is the "year;season;order;direction"
    ''' string exposed as Campo.
    ''' </summary>
    Dim strApp, strCampo As String
    Dim mAnno As String
    Dim mStagione As String

    ''' <summary>
    ''' Starts with the constructor argument and is overwritten only when AvviaStampa succeeds; an
    ''' empty string means no end date.
    ''' </summary>
    Dim dtaA As String = Nothing
    Dim bOrdDescrescente As Boolean
    Dim mOrdine As String
    Dim bUsaFiltriGenerali As Boolean

    Dim mDtaA As String = Nothing

    Dim mTipoStampa As String

#Region "Proprieta"
    Public ReadOnly Property usaFiltriGenerali() As Boolean
        Get
            Return bUsaFiltriGenerali
        End Get
    End Property
    Public ReadOnly Property dataA() As String
        Get
            Return dtaA
        End Get
    End Property

#End Region


#Region "Property Public"
    Public ReadOnly Property IDNegozio() As List(Of String)
        Get
            Return mIDNegozi
        End Get
    End Property

    Public ReadOnly Property App() As String
        Get
            Return strApp
        End Get
    End Property
    Public ReadOnly Property Campo() As String
        Get
            Return strCampo
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Lists every store in SERVER mode and only the configured store otherwise; the manager marks
    ''' the grid only when at least one row is bound.
    ''' </summary>
    Private Sub CaricaNegozi()
        Dim mgr As New NegoziManager
        Dim lst As List(Of NegoziManager.Negozio)
        If CFGManager.Modalita.ToUpper = "SERVER" Then
            lst = mgr.ListaNegozi
        Else
            lst = New List(Of NegoziManager.Negozio)
            lst.Add(mgr.leggiNegozio(CFGManager.IDNegozio))
        End If

        grdNegozi.DataSource = lst
        If grdNegozi.GetRows.Length > 0 Then
            mgr.ImpostaSelezionatiSuGriglia(grdNegozi, grdNegozi.CurrentTable.Columns("Negozio").Index)
        End If
        lst = Nothing
        mgr = Nothing
    End Sub
    ''' <summary>
    ''' Lists and grid must be filled before the saved values are applied, because SelectedValue can
    ''' only match items that already exist.
    ''' </summary>
    Private Sub frmStampaGiacenze_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Cursor.Current = Cursors.WaitCursor
            Me.Owner = frmDorvoRio
            frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

            Me.CenterToParent()
            cmbOrdinaPer.Items.Clear()
            cmbOrdinaPer.Items.Add("Carico", "Disponibilita")
            cmbOrdinaPer.Items.Add("Venduto", "Venduto")
            cmbOrdinaPer.Items.Add("Percentuale", "Percentuale")
            CaricaAnniStagioni()

            CaricaNegozi()
            CaricaImpostazioniDaXml()
            cmbAnno.SelectedValue = mAnno
            cmbStagione.SelectedValue = mStagione
            ' A failed TryParse, or an exception in CaricaImpostazioniDaXml before the date is
            ' read, leaves mAData at DateTime.MinValue (year 1), so today is used.
            If mAData.Year = 1 Then
                mAData = Now.Date
            End If
            dtaFinoAData.Value = mAData
            dtaFinoAData.Checked = bAData

            cmbOrdinaPer.SelectedValue = mOrdine
            optDescrescente.Checked = bOrdDescrescente
            optCrescente.Checked = Not bOrdDescrescente
            chkIncludiFiltri.Checked = bUsaFiltriGenerali
            With Me
                Select Case TipoStampa
                    Case optStampaTagliaColore.Name
                        optStampaTagliaColore.Checked = True
                    Case optStampaFascia.Name
                        optStampaFascia.Checked = True
                    Case Else
                        optStampaArticolo.Checked = True
                End Select
            End With
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmstampaGiacenza", "Errore nel caricamento della finestra di stampa giacenza ", ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The literals set here must equal the radio buttons' Name values, or Load cannot restore the
    ''' choice next time.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If optStampaFascia.Checked Then
            TipoStampa = "optStampaFascia"
        ElseIf optStampaArticolo.Checked Then
            TipoStampa = "optStampaArticolo"
        ElseIf optStampaTagliaColore.Checked Then
            TipoStampa = "optStampaTagliaColore"
        End If
        AvviaStampa()
    End Sub

#Region "Seleziona Negozi"
    ''' <summary>
    ''' Reads the value in the second cell (index 1) of each checked row; with no rows checked it
    ''' returns an empty list, not Nothing.
    ''' </summary>
    Private Function RitornaListaNegozi() As List(Of String)
        Dim k As New List(Of String)
        Dim r As Janus.Windows.GridEX.GridEXRow
        For Each r In grdNegozi.GetCheckedRows
            k.Add(r.Cells(1).Value.ToString)
        Next
        Return k ' Ritorna lista negozi selezionata
    End Function
    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
#End Region

   
#Region "Stampa"
   
    ''' <summary>
    ''' Clearing SelectedValue leaves both combos with no selection until Load applies the saved
    ''' year and season.
    ''' </summary>
    Private Sub CaricaAnniStagioni()
        'Carica anni da usare per la stampa di riepilogo vendita stagionale

        cmbAnno.DataMember = "table"
        cmbAnno.DataSource = viewReports.caricaAnniDaMovimenti
        cmbAnno.DisplayMember = "Anno"
        cmbAnno.ValueMember = "Anno"
        cmbAnno.SelectedValue = ""

        'Carica Stagioni da tabella MOVIMENTI da usare per la riepilogo vendita in stagioni
        cmbStagione.DataMember = "table"
        cmbStagione.DataSource = viewReports.caricaStagioniDaMovimenti
        cmbStagione.DisplayMember = "Stagione"
        cmbStagione.ValueMember = "Stagione"
        cmbStagione.SelectedValue = ""

    End Sub
    ''' <summary>
    ''' DoEvents lets the UI repaint before the store list is read.
    ''' </summary>
    Private Sub AvviaStampa()
        Application.DoEvents()
        'Stampa soltanto i negozi selezionati
        '########################################################################################
        mIDNegozi = RitornaListaNegozi()

        Dim mgr As New NegoziManager
        ' The checked IDs are passed to the manager before the count check, so an empty selection
        ' is passed on too.
        mgr.setSelezionati(mIDNegozi)
        mgr = Nothing

        If mIDNegozi.Count > 0 Then

            If optStampaFascia.Checked Then
                strApp = "GiacenzaFascia"
            ElseIf optStampaArticolo.Checked Then
                strApp = "GiacenzaArticolo"
            ElseIf optStampaTagliaColore.Checked Then
                strApp = "GiacenzaTaglia"
            Else
                strApp = "GiacenzaArticolo"
                frmMsgBox.MostraMessaggio("Errore nella selezione della stampa", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                Exit Sub
            End If

            ' ToShortDateString follows the current culture, so the caller gets the date in local
            ' short format.
            If dtaFinoAData.Checked Then
                dtaA = dtaFinoAData.Value.ToShortDateString
            Else
                dtaA = ""
            End If

            ' Example: year 2023, season P, order Venduto, descending gives "2023;P;Venduto;DESC";
            ' ascending gives "2023;P;Venduto;". A combo with no selection gives an empty segment,
            ' e.g. ";;Venduto;".
            If optDescrescente.Checked Then
                strCampo = CStr(cmbAnno.SelectedValue) & ";" & CStr(cmbStagione.SelectedValue) & ";" & cmbOrdinaPer.SelectedValue.ToString & ";DESC"
            Else
                strCampo = CStr(cmbAnno.SelectedValue) & ";" & CStr(cmbStagione.SelectedValue) & ";" & cmbOrdinaPer.SelectedValue.ToString & ";"
            End If

            ' The form state is copied back into the fields so SalvaImpostazioniInXml saves
            ' exactly what was printed.
            mAData = dtaFinoAData.Value
            bAData = dtaFinoAData.Checked
            If cmbAnno.SelectedValue Is Nothing Then
                mAnno = ""
            Else
                mAnno = cmbAnno.SelectedValue.ToString
            End If
            If cmbStagione.SelectedValue Is Nothing Then
                mStagione = ""
            Else
                mStagione = cmbStagione.SelectedValue.ToString
            End If

            mOrdine = cmbOrdinaPer.SelectedValue.ToString
            bOrdDescrescente = optDescrescente.Checked
            bUsaFiltriGenerali = chkIncludiFiltri.Checked

            SalvaImpostazioniInXml()
            ' Hiding first and pumping messages removes the dialog from the screen before Close
            ' returns control to the caller.
            Me.Visible = False
            Application.DoEvents()
            Me.DialogResult = Windows.Forms.DialogResult.OK

            'Avvia stampa 
            '#######################################################################################
            Me.Close()
        Else
            frmMsgBox.MostraMessaggio("Selezionare prima almeno un negozio", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' AData seeds dataA, so a cancelled dialog still reports the date it was given.
    ''' </summary>
    Public Sub New(Optional ByRef AData As String = Nothing)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        dtaA = AData
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub btnFiltri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFiltri.Click
        Application.DoEvents()
        ' The general filters are edited in their own modal dialog; this form only records,
        ' through chkIncludiFiltri, whether the caller should apply them.
        Dim ff As New frmFiltroGenerale()
        ff.ShowDialog(Me)
        ff.Dispose()

    End Sub

    Private Sub grdNegozi_RowCheckStateChanged(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowCheckStateChangeEventArgs) Handles grdNegozi.RowCheckStateChanged
        grdNegozi.Refresh()
    End Sub

    ''' <summary>
    ''' Sorting runs after Load has bound and marked the rows: checked (Scelto) stores come first,
    ''' then stores by city, and the cursor moves to the top row.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        grdNegozi.RootTable.SortKeys.Clear()
        grdNegozi.RootTable.SortKeys.Add("Scelto", Janus.Windows.GridEX.SortOrder.Descending)
        grdNegozi.RootTable.SortKeys.Add("Citta", Janus.Windows.GridEX.SortOrder.Ascending)
        grdNegozi.Refresh()
        grdNegozi.MoveFirst()
    End Sub

#Region "Salvataggio impostazioni em XML"
    Dim bAData As Boolean
    Dim mAData As DateTime
    ''' <summary>
    ''' Each key falls back to a default when it is missing. The year default is characters 4–5 of
    ''' CFGManager.StagioneCorrente and the season default is its first character. If that string is
    ''' too short, Substring throws; the error is logged and the remaining keys keep their previous
    ''' values.
    ''' </summary>
    Private Sub CaricaImpostazioniDaXml()

        Dim cd As New fendalia.common.XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
        Try
            mAnno = cd.GetNodeDefault("stampaGiacenza", "Anno", CFGManager.StagioneCorrente.Substring(4, 2))
            mStagione = cd.GetNodeDefault("stampaGiacenza", "Stagione", CFGManager.StagioneCorrente.Substring(0, 1))
            ' The value saved with mAData.ToString is parsed back here; if parsing fails, mAData
            ' is left at MinValue and Load replaces it.
            DateTime.TryParse(cd.GetNodeDefault("stampaGiacenza", "dtAData", Now.ToShortDateString), mAData)
            bAData = CBool(cd.GetNodeDefault("stampaGiacenza", "chkAData", "False"))
            mOrdine = cd.GetNodeDefault("stampaGiacenza", "Ordine", "Carico")
            bOrdDescrescente = CBool(cd.GetNodeDefault("stampaGiacenza", "OrdDecrescente", "True"))
            TipoStampa = cd.GetNodeDefault("stampaGiacenza", "TipoStampa", "optStampaArticolo")
            bUsaFiltriGenerali = CBool(cd.GetNodeDefault("stampaGiacenza", "chkUsaFiltri", "False"))

        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmstampaGiacenza", "Errore nel caricamento delle impostazioni da Stampe.xml ", ex)
        Finally
            cd = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Write errors are only logged, so the dialog still closes with OK even when the settings
    ''' could not be saved.
    ''' </summary>
    Private Sub SalvaImpostazioniInXml()

        Dim cd As New fendalia.common.XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
        Try
            cd.SetNodeValue("stampaGiacenza", "Anno", mAnno)
            cd.SetNodeValue("stampaGiacenza", "Stagione", mStagione)
            cd.SetNodeValue("stampaGiacenza", "dtAData", mAData.ToString)
            cd.SetNodeValue("stampaGiacenza", "chkAData", bAData.ToString)
            cd.SetNodeValue("stampaGiacenza", "Ordine", mOrdine)
            cd.SetNodeValue("stampaGiacenza", "OrdDecrescente", bOrdDescrescente.ToString)
            cd.SetNodeValue("stampaGiacenza", "chkUsaFiltri", bUsaFiltriGenerali.ToString)

            cd.SetNodeValue("stampaGiacenza", "TipoStampa", TipoStampa)
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmstampaGiacenza", "Errore nel salvataggio delle impostazioni su Stampe.xml ", ex)
        Finally
            cd = Nothing
        End Try
    End Sub
#End Region
End Class
