' Collects the data for a new inventory of one shop and saves it as an "Inventario" record through
' DesvarManager. The constructor receives the shop ID, which Load uses to read the shop's existing
' records and suggest the next inventory number. Confirming saves the record, copies the values
' into the read-only properties and closes with OK. Cancelling closes with Abort and leaves the
' properties unset.
Imports System.Windows.Forms
Imports DorvoRio.Manager
Imports System.Collections.Generic

Public Class frmNuovoInventario
    Private mIDNegozio As String = Nothing
    Private mNote As String = Nothing
    Private mData As String = Nothing
    Private mNumeroInventario As Integer
    Public ReadOnly Property IDNegozio() As String
        Get
            Return mIDNegozio
        End Get
    End Property
    Public ReadOnly Property Note() As String
        Get
            Return mNote
        End Get
    End Property
    Public ReadOnly Property Data() As String
        Get
            Return mData
        End Get
    End Property
    Public ReadOnly Property NumeroInventario() As Integer
        Get
            Return mNumeroInventario
        End Get
    End Property
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim DesvarMgr As New fendalia.common.DesvarManager
        ' Builds a yyyyMMdd string with zero padding, so month 3 becomes "03".
        Dim strData As String = cmbData.Value.Year.ToString.PadLeft(4, "0") & cmbData.Value.Month.ToString.PadLeft(2, "0") & cmbData.Value.Day.ToString.PadLeft(2, "0")
        ' The date and the notes are joined by a tab in one field. CInt throws if the number box
        ' holds non-numeric text, and in that case nothing is saved.
        Dim objInventario As New fendalia.common.DesvarManager.DesVar("Inventario", Me.IDNegozio, strData & vbTab & txtNote.Text, CInt(txtNumeroInventario.Text), 0, "", "")
        DesvarMgr.nuovo(objInventario)
        ' The properties are set only after the save, so a caller should read them only when the
        ' result is OK.
        mData = strData
        mNote = txtNote.Text
        mNumeroInventario = CInt(txtNumeroInventario.Text)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub
    Private Sub Esci()
        ' Abort rather than Cancel: a caller that tests for OK sees Nothing and 0 here.
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Esci()
    End Sub
    Public Sub New(ByVal idnegozio As String)

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        'Aggiungi le eventuali istruzioni di inizializzazione dopo la chiamata InitializeComponent().
        Me.mIDNegozio = idnegozio
    End Sub
    Private Sub frmNuovoInventario_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        Me.Owner = frmDorvoRio
        Dim negMgr As New NegoziManager
        Dim DesvarMgr As New fendalia.common.DesvarManager


        'legge l'ultimo inventario del negozio
        Dim lista As List(Of fendalia.common.DesvarManager.DesVar) = DesvarMgr.leggi("Inventario", Me.IDNegozio)
        If lista Is Nothing OrElse lista.Count = 0 Then
            txtIDNegozio.Text = Me.IDNegozio + " - " + negMgr.leggiNegozio(Me.IDNegozio).Descrizione
            txtNumeroInventario.Text = 0
            cmbData.Value = Now.Date
            txtNote.Text = ""
        Else
            txtIDNegozio.Text = Me.IDNegozio + " - " + negMgr.leggiNegozio(Me.IDNegozio).Descrizione
            ' Proposes the first returned record's Sequenza plus one, so 4 gives 5.
            txtNumeroInventario.Text = lista(0).Sequenza + 1
            cmbData.Value = Now.Date
            txtNote.Text = ""
        End If

        negMgr = Nothing
        DesvarMgr = Nothing
    End Sub

    Private Sub frmRichiediNegozioData_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Focuses OK once the form is visible.
        Me.btnOK.Focus()
    End Sub
End Class
