Imports DorvoRio.fendalia.common

''' <summary>
''' Asks a commercial season (code and year), for example the season an inventory keeps or
''' drops.
''' </summary>
Public Class frmSelezioneStagione

    Private mStagione As String = ""

    ''' <summary>
    ''' The chosen season as the StagioneCorrente setting holds it: the two-character code of the
    ''' commercial season followed by the four-digit year, for example "PE2024".
    ''' </summary>
    Public ReadOnly Property Stagione() As String
        Get
            Return mStagione
        End Get
    End Property

    ''' <summary>
    ''' The year of the chosen season, for example "2024".
    ''' </summary>
    Public ReadOnly Property SoloAnno() As String
        Get
            Return If(mStagione.Length >= 6, mStagione.Substring(2, 4), "")
        End Get
    End Property

    ''' <summary>
    ''' The code of the chosen season, for example "PE".
    ''' </summary>
    Public ReadOnly Property SoloStagione() As String
        Get
            Return If(mStagione.Length >= 2, mStagione.Substring(0, 2), "")
        End Get
    End Property

    ''' <param name="Stagione">season shown at the start, in the StagioneCorrente form</param>
    ''' <param name="Titolo">window title</param>
    ''' <param name="Intestazione">text above the choice</param>
    ''' <param name="Descrizione">explanation below the choice; Nothing for none</param>
    Public Sub New(ByVal Stagione As String, ByVal Titolo As String, ByVal Intestazione As String, ByVal Descrizione As String)

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        mStagione = If(Stagione, "")
        Me.Text = Titolo
        lblIntestazione.Text = Intestazione
        lblDescrizione.Text = If(Descrizione, "")
    End Sub

    Private Sub frmSelezioneStagione_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
            ' The commercial seasons of the registry (Desvar STAGIONECOMM).
            cmbStagione.Items.Clear()
            For Each st As DesvarManager.DesVar In New DesvarManager().leggi("STAGIONECOMM", "")
                cmbStagione.Items.Add(st.Codice & " - " & st.Descrizione, st.Codice)
            Next
            If mStagione.Length >= 6 Then
                cmbStagione.SelectedValue = mStagione.Substring(0, 2)
                edAnno.Value = Val(mStagione.Substring(2, 4))
            Else
                edAnno.Value = Now.Year
            End If
        Catch ex As Exception
            MyLog.SystemError("frmSelezioneStagione", "Errore nel caricamento delle stagioni", ex)
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim anno As Integer = CInt(edAnno.Value)
        If cmbStagione.SelectedItem Is Nothing Then
            frmMsgBox.MostraMessaggio("Selezionare una stagione.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Exit Sub
        End If
        If anno < 1000 OrElse anno > 9999 Then
            frmMsgBox.MostraMessaggio("Indicare l'anno della stagione (quattro cifre).", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Exit Sub
        End If
        mStagione = cmbStagione.SelectedValue.ToString & anno.ToString
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
