''' <summary>
''' Dialog that collects the parameters for a shop statistic. On load it fills a Janus grid with the
''' shop list and a combo with the sort keys. On OK it requires at least one checked shop and a
''' selected sort key. It then copies the sold value, end date, descending option and the
''' chkTgColore box into private fields, which the read-only properties expose, and closes with
''' DialogResult.OK. Callers should read the properties only after an OK result; otherwise most keep
''' their initial defaults.
''' </summary>
Public Class frmStatisticaTBO

    'DICHIARAZIONE VARIABILI
    Private risNegozi As New List(Of String)
    Private sOrdinamento As String = ""
    Private iVenduto As Integer = 0
    Private dtaA As Date
    Private bDecrescente As Boolean
    Private bTgColore As Boolean

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Public ReadOnly Property negozio() As List(Of String)
        Get
            Return risNegozi
        End Get
    End Property

    Public ReadOnly Property venduto() As Integer
        Get
            Return iVenduto
        End Get
    End Property

    Public ReadOnly Property dataA() As Date
        Get
            Return dtaA
        End Get
    End Property

    Public ReadOnly Property ordidamento() As String
        Get
            Return sOrdinamento
        End Get
    End Property

    Public ReadOnly Property decrescente() As Boolean
        Get
            Return bDecrescente
        End Get
    End Property

    Public ReadOnly Property dettaglioTgColore() As Boolean
        Get
            Return bTgColore
        End Get
    End Property


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The shop list is replaced on every OK click, even when validation then fails, so the
        ' negozio property holds the last attempt.
        risNegozi = RitornaListaNegozi()
        If risNegozi.Count > 0 Then

            If Not cmbOrdinamento.SelectedValue Is Nothing Then
                sOrdinamento = cmbOrdinamento.SelectedValue.ToString()
                ' The text box string is assigned straight to an Integer field, so it goes through
                ' Visual Basic's implicit string-to-number conversion.
                iVenduto = txtVenduto.Text
                dtaA = dtaMax.Value
                bDecrescente = optDescrescente.Checked
                bTgColore = chkTgColore.Checked

                ' Setting DialogResult before Close lets a caller using ShowDialog see OK.
                Me.DialogResult = DialogResult.OK
                Me.Close()
            Else
                frmMsgBox.MostraMessaggio("Ordinamento non selezionato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                cmbOrdinamento.Select()
            End If

        Else
            frmMsgBox.MostraMessaggio("Selezionare prima almeno un negozio.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub CaricaNegozi()
        Dim nM As New Manager.NegoziManager
        Dim res As List(Of Manager.NegoziManager.Negozio)

        ' Binding the returned list directly makes the grid rows follow the Negozio objects'
        ' properties.
        res = nM.ListaNegozi
        grdNegozi.DataSource = res

        res = Nothing
        nM = Nothing
    End Sub

    Private Function RitornaListaNegozi() As List(Of String)
        Dim risNegozi As New List(Of String)
        Dim riga As Janus.Windows.GridEX.GridEXRow
        For Each riga In grdNegozi.GetCheckedRows
            ' Collects the second cell (index 1) of each checked row, as text, in grid order.
            risNegozi.Add(riga.Cells(1).Value.ToString)
        Next

        Return risNegozi
    End Function

    Private Sub caricaCampiOrdinamento()
        cmbOrdinamento.Items.Clear()
        ' Each entry pairs a displayed text with a key; only "% venduto" differs from its key
        ' "pvenduto".
        cmbOrdinamento.Items.Add("disponibilita", "disponibilita")
        cmbOrdinamento.Items.Add("venduto", "venduto")
        cmbOrdinamento.Items.Add("% venduto", "pvenduto")
    End Sub

    Private Sub frmStatisticaTBO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        Me.CenterToParent()

        CaricaNegozi()
        caricaCampiOrdinamento()
    End Sub
End Class
