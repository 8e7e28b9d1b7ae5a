' Sets up the inventory view: the constructor applies styling, selects every season and may lock
' the store combo, loaders fill the store list and the size, colour and season lookups, and two
' helpers turn codes into descriptions. On disposal three checkbox choices are saved back to
' CFGManager.
Imports System.Data.Linq
Imports System.Data.Linq.SqlClient
Imports Janus.Windows.GridEX
Imports System.Linq.Dynamic
Imports DorvoRio.Manager
Partial Public Class viewInventario
    Inherits DorvoRio.viewBase

    Dim DB As New InventariDataContext()
    Dim DB1 As New BarCodeAticoliDataContext()
    Dim Vista As Integer = 0

    Dim CodiceArticolo As String = ""
    Dim DataInventario As String = ""
    Dim Note As String = ""
    Dim IDNegozio As String = ""
    Dim singoloNegozio As Boolean = False

    Public Sub New()
        InitializeComponent()

        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        eseguiControllo = True
        Try
            ' Selecting every season is best-effort; any exception is swallowed so construction
            ' goes on.
            grdStagioni.CheckAllRecords()
        Catch ex As Exception

        End Try
        ' True when the mode is CLIENT, or SERVER with a store ID other than SERVER
        ' (case-insensitive); only then is the store fixed to the configured one and locked.
        If Not (CFGManager.Modalita.ToUpper <> "CLIENT" AndAlso Not (CFGManager.Modalita.ToUpper = "SERVER" And CFGManager.IDNegozio.ToUpper <> "SERVER")) Then
            'carico il negozio in automatico
            cmbIDNegozio.Value = CFGManager.IDNegozio
            cmbIDNegozio.Enabled = False

        End If
        ControlloPresenzaDirectory()

    End Sub

    Private Sub CaricaNegozi()
        Dim mgrNeg As New NegoziManager
        Dim lstNegozi = mgrNeg.ListaNegozi(False, False)
        cmbIDNegozio.Clear()
        cmbIDNegozio.DataSource = lstNegozi
        lstNegozi = Nothing
        mgrNeg = Nothing
    End Sub

    Private Sub caricaTaglieColori()

        Dim mgr As New fendalia.common.DesvarManager
        ' The lists stay in fields because descrizioneTaglia and descrizioneColore search them
        ' later.
        lstDescTaglie = mgr.leggi("TAGLIA", "")
        lstDescColore = mgr.leggi("COLORE", "")
        lstDescStagioni = mgr.leggi("STAGIONEMETEO", "")

        mgr = Nothing
        grdMovInv.DropDowns("Taglie").SetDataBinding(lstDescTaglie, "Taglia")
        grdMovInv.DropDowns("Colori").SetDataBinding(lstDescColore, "Colore")
        cmbTaglia.DataSource = lstDescTaglie
        cmbColore.DataSource = lstDescColore
        cmbStagione.DataSource = lstDescStagioni
    End Sub

    ''' <summary>
    ''' Returns the first matching description, or the code itself when nothing matches, so an
    ''' unknown "XL" comes back as "XL"; caricaTaglieColori must have filled lstDescTaglie first.
    ''' </summary>
    Private Function descrizioneTaglia(ByVal codiceTaglia As String) As String
        descrizioneTaglia = codiceTaglia
        For Each d As fendalia.common.DesvarManager.DesVar In lstDescTaglie
            If d.Codice = codiceTaglia Then
                descrizioneTaglia = d.Descrizione
                Exit For
            End If
        Next
    End Function


    ''' <summary>
    ''' Same fallback as descrizioneTaglia, over the colour list.
    ''' </summary>
    Private Function descrizioneColore(ByVal codiceColore As String) As String
        descrizioneColore = codiceColore
        For Each d As fendalia.common.DesvarManager.DesVar In lstDescColore
            If d.Codice = codiceColore Then
                descrizioneColore = d.Descrizione
                Exit For
            End If
        Next
    End Function

    Private Sub viewInventario_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Errors while saving are ignored so disposal is not interrupted.
        Try
            CFGManager.EscludiUltimaPLInventario = chkEscludiUltimaPCK.Checked
            CFGManager.RaggruppaInventario = chkRaggruppo.Checked
            CFGManager.SommaQtaInventariate = chkSommaQtaImportate.Checked
        Catch ex As Exception

        End Try
    End Sub

End Class
