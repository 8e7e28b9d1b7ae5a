Imports DorvoRio.Manager
Imports DorvoRio.Manager.NegoziManager
Imports DorvoRio.fendalia.common

''' <summary>
''' Selling season of a shop (Stagione): type and year, with the dates it runs between. A season
''' being changed keeps its type and year, which identify it.
''' </summary>
Public Class frmStagione

    ''' <summary>
    ''' The shop the season is saved for. Its seasons are also reloaded for the duplicate check.
    ''' </summary>
    Private mNegozio As Negozio
    ''' <summary>
    ''' Nothing when creating a new season. Otherwise, the season being changed.
    ''' </summary>
    Private mStagione As Stagione

    Public Sub New(ByVal Negozio As Negozio, ByVal Titolo As String)
        Me.New(Negozio, Nothing, Titolo)
    End Sub

    Public Sub New(ByVal Negozio As Negozio, ByVal StagioneSel As Stagione, ByVal Titolo As String)
        InitializeComponent()
        mNegozio = Negozio
        mStagione = StagioneSel
        Me.Text = Titolo
    End Sub

    Private Sub frmStagione_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

        ' The item values are the enum names, which Salva parses back with Enum.Parse.
        cmbTipo.Items.Add("Autunno/Inverno", Stagione.TipoStagione.AI.ToString)
        cmbTipo.Items.Add("Primavera/Estate", Stagione.TipoStagione.PE.ToString)
        lblNegozio.Text = mNegozio.IDNegozio & " - " & mNegozio.Descrizione
        If mStagione Is Nothing Then
            cmbTipo.SelectedValue = Stagione.TipoStagione.AI.ToString
            ' The year is given in two digits, so 2024 becomes "24", in line with the two-digit
            ' limit that Stagione checks.
            edAnno.Text = Today.ToString("yy")
            ccInizio.Value = Today
            ' A new season starts with no end date.
            ccFine.IsNullDate = True
        Else
            cmbTipo.SelectedValue = mStagione.mTipoStagione.ToString
            edAnno.Text = mStagione.Anno
            ccInizio.Value = mStagione.DataInizio
            If mStagione.DataFine.HasValue Then ccFine.Value = mStagione.DataFine.Value Else ccFine.IsNullDate = True
            ' Type and year identify the season, so they are locked when an existing one is
            ' changed.
            cmbTipo.Enabled = False
            edAnno.ReadOnly = True
        End If
    End Sub

    Private Sub Salva()
        If cmbTipo.SelectedValue Is Nothing Then
            frmMsgBox.MostraMessaggio("Seleziona la stagione.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Return
        End If
        Try
            Dim tipo As Stagione.TipoStagione = CType([Enum].Parse(GetType(Stagione.TipoStagione), cmbTipo.SelectedValue.ToString), Stagione.TipoStagione)
            ' A cleared end date becomes an empty Nullable, not a date.
            Dim fine As Nullable(Of Date) = If(ccFine.IsNullDate, CType(Nothing, Nullable(Of Date)), ccFine.Value)
            ' The year is checked by Stagione (two digits at most).
            Dim nuova As New Stagione(tipo, ccInizio.Value, fine, edAnno.Text.Trim)
            ' The duplicate check runs only for new seasons. The shop's seasons are reloaded
            ' first, so the check sees what is stored now and not an older list.
            If mStagione Is Nothing Then
                mNegozio.CaricaStagioni()
                If mNegozio.Stagioni.Exists(Function(s) s.AnnoStagione = nuova.AnnoStagione) Then
                    frmMsgBox.MostraMessaggio("La stagione " & nuova.AnnoStagione & " esiste già per il negozio.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                    Return
                End If
            End If
            nuova.Salva(mNegozio)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            ' The inner exception's message is shown when there is one, since it usually carries
            ' the real cause.
            frmMsgBox.MostraMessaggio(If(ex.InnerException Is Nothing, ex.Message, ex.InnerException.Message), frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Salva()
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
