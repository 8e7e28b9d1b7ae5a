' Shows a dialog that either selects an existing price list from a combo or gathers the code and
' description for a new one, and then exposes the result through read-only properties. The
' constructor binds the store list and loads every list from a single data context before picking
' the mode. That mode decides which controls are visible, and the OK handler reads edCodice's
' visibility to know which branch to run. Changing the combo selection copies the chosen list's
' notes, store and dates into controls that both modes share, and OK reads them back from there.
' The properties are filled only on the OK path.
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.ComponentModel
Imports Janus.Windows.EditControls
Imports System.Data.Linq.SqlClient
Imports System.Data.Linq
Imports DorvoRio.Manager

Public Class dlgSelezionaListino

    ''' <summary>
    ''' Zero until OK stores a code; cancellaDati also sets it back to zero, because Nothing for a
    ''' Long is 0.
    ''' </summary>
    Private mIDListT As Long = 0
    Public ReadOnly Property IDListT() As Long
        Get
            Return mIDListT
        End Get
    End Property

    Private mNome As String = Nothing
    Public ReadOnly Property Nome() As String
        Get
            Return mNome
        End Get
    End Property

    Private mIDNegozio As String = Nothing
    Public ReadOnly Property IDNegozio() As String
        Get
            Return mIDNegozio
        End Get
    End Property

    Private mDaData As Date
    Public ReadOnly Property DaData() As Date
        Get
            Return mDaData
        End Get
    End Property

    Private mAData As Date
    Public ReadOnly Property AData() As Date
        Get
            Return mAData
        End Get
    End Property

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' edCodice is visible only in new-list mode, which the constructor sets, so its visibility
        ' tells which branch applies.
        If edCodice.Visible Then


            If edCodice.Text.Trim = "" Then
                frmMsgBox.MostraMessaggio("Inserisci almeno il codice listino.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                edCodice.Focus()
                edCodice.SelectAll()
                Exit Sub
            End If

            ' The conversion here only checks the text, and the result is thrown away. Text like
            ' "abc" raises InvalidCastException, and a number too large for a Long raises
            ' OverflowException.
            Try
                Dim codice As Long = CLng(edCodice.Text)
            Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
                frmMsgBox.MostraMessaggio("Il codice listino deve essere un numero valido.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                edCodice.Focus()
                edCodice.SelectAll()
                Exit Sub
            End Try

            ' Looks up a list with the same code, so that a duplicate is rejected before any value
            ' is stored.
            Dim esistente = (From obj In ctx.ctxLST_ListinoT Where obj.IDListT = CLng(edCodice.Text) Select obj).FirstOrDefault

            If Not esistente Is Nothing Then
                ' The existing name is added only when it is not blank; for example, code 5 named
                ' Base gives "Il codice inserito è già presente (listino 5-Base).".
                frmMsgBox.MostraMessaggio("Il codice inserito è già presente" & If(esistente.Nome.Trim <> "", " (listino " & esistente.IDListT.ToString & "-" & esistente.Nome & ")", "") & ".", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                edCodice.Focus()
                edCodice.SelectAll()
                Exit Sub
            End If

            mIDListT = CLng(edCodice.Text)
            mNome = edDescrizione.Text
            ' Store and dates come from the shared controls in both branches, so those controls
            ' must hold the wanted values when OK is pressed.
            mIDNegozio = chkNegozi.SelectedValue
            mDaData = ccDaDataT.Value
            mAData = ccADataT.Value


        Else

            If cmbListino.SelectedItem Is Nothing Then
                frmMsgBox.MostraMessaggio("Selezionare un listino.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                cmbListino.Focus()
                cmbListino.SelectAll()
                Exit Sub
            Else
                ' CaricaListini binds the combo to the list objects themselves, so SelectedItem
                ' casts to ctxLST_ListinoT.
                mIDListT = CType(cmbListino.SelectedItem, ctxLST_ListinoT).IDListT
                mNome = CType(cmbListino.SelectedItem, ctxLST_ListinoT).Nome
                mIDNegozio = chkNegozi.SelectedValue
                mDaData = ccDaDataT.Value
                mAData = ccADataT.Value
            End If
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    ''' <summary>
    ''' One context, created in the constructor, serves both the combo load and the duplicate check.
    ''' </summary>
    Dim ctx As ctxListiniDataContext
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' nuovo chooses between new-list mode and selection mode; listino is used only in selection
    ''' mode, to preselect a list.
    ''' </summary>
    Public Sub New(ByVal listino As Long, Optional ByVal nuovo As Boolean = False)
        InitializeComponent()

        Dim negoziManager As New NegoziManager
        Dim negozi As List(Of NegoziManager.Negozio) = negoziManager.ListaNegozi(False, False)

        chkNegozi.DataSource = negozi
        chkNegozi.DisplayMember = "Descrizione"
        chkNegozi.ValueMember = "Negozio"


        ' Must be created before CaricaListini, which queries it.
        ctx = New ctxListiniDataContext()

        CaricaListini()
        If nuovo Then
            Me.Text = "Nuovo Listino"
            cmbListino.Visible = False
            edCodice.Visible = True
            edDescrizione.Visible = True
            edNote.ReadOnly = False
        Else

            Me.Text = "Seleziona Listino"
            cmbListino.Visible = True
            edCodice.Visible = False
            edDescrizione.Visible = False
            edNote.ReadOnly = True

            ' Comparing a Long with Nothing means comparing it with zero, so a code of 0 is never
            ' preselected.
            If listino <> Nothing Then
                cmbListino.Value = listino
            End If
        End If

    End Sub


    Private Sub CaricaListini()
        Dim l = (From obj In ctx.ctxLST_ListinoT Order By obj.IDListT Select obj).ToList
        cmbListino.DataSource = l
        cmbListino.DisplayMember = "Nome"
        cmbListino.ValueMember = "IDLISTT"
        ' An index of -1 leaves nothing selected, so the combo starts empty unless the constructor
        ' sets a code.
        cmbListino.SelectedIndex = -1
    End Sub

    Private Sub dlgSelezionaListino_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
    End Sub


    ''' <summary>
    ''' Resets the stored code and name and clears the new-list fields; mNome is already Nothing
    ''' here, so edDescrizione ends up empty.
    ''' </summary>
    Private Sub cancellaDati()
        Cursor.Current = Cursors.WaitCursor
        mIDListT = Nothing
        mNome = Nothing
        edCodice.Text = ""
        edDescrizione.Text = mNome
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub cmbListino_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbListino.ValueChanged
        Try

            ' Clears first so that the previous selection's code and name do not remain. When
            ' nothing is selected, the notes, store and dates keep their old values.
            cancellaDati()
            Dim ls As ctxLST_ListinoT = CType(cmbListino.SelectedItem, ctxLST_ListinoT)
            If ls IsNot Nothing Then
                edNote.Text = ls.Note
                chkNegozi.SelectedValue = ls.IDNegozio
                ' A list without a start or end date shows that date empty.
                If ls.DaData.HasValue Then ccDaDataT.Value = ls.DaData.Value Else ccDaDataT.IsNullDate = True
                If ls.AData.HasValue Then ccADataT.Value = ls.AData.Value Else ccADataT.IsNullDate = True
            End If

        Catch ex As Exception

        Finally
        End Try

    End Sub
End Class
