Imports System.Data.Common
Imports DorvoRio.fendalia.common

''' <summary>
''' Asks the code of an article (the model code of Articolo, without size and colour), optionally
''' only of one year and season, before its sizes and colours are picked. A code that matches one
''' article is taken at once; a partial or shared one opens the list of the matching articles with
''' their stock in the shop. CodiceArticolo is Nothing when no article matches and "NESSUNA
''' SELEZIONE" when the list is left without a choice.
''' </summary>
Public Class frmCodiceArticolo

    Private mCodiceArticolo As String = Nothing
    Private mIDNegozio As String
    Private mStagioneIniziale As String

    Public ReadOnly Property CodiceArticolo() As String
        Get
            Return mCodiceArticolo
        End Get
    End Property

    Public ReadOnly Property Anno() As String
        Get
            Return edAnno.Text.Trim
        End Get
    End Property

    Public ReadOnly Property Stagione() As String
        Get
            Return If(cmbStagione.SelectedValue Is Nothing, mStagioneIniziale, cmbStagione.SelectedValue.ToString)
        End Get
    End Property

    ''' <summary>
    ''' True when only the articles of Anno and Stagione are searched and shown.
    ''' </summary>
    Public ReadOnly Property UsaStagioneArticolo() As Boolean
        Get
            Return chkUsaStagioneArticolo.Checked
        End Get
    End Property

    ''' <param name="UsaStagione">the search starts limited to the year and season given</param>
    ''' <param name="Codice">code shown at the start</param>
    ''' <param name="IDNegozio">shop whose stock is shown in the list; "%" for all shops</param>
    ''' <param name="Titolo">window title</param>
    Public Sub New(ByVal UsaStagione As Boolean, ByVal Codice As String, ByVal IDNegozio As String, ByVal Titolo As String, ByVal Anno As String, ByVal Stagione As String)

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        mIDNegozio = If(IDNegozio, "%")
        mStagioneIniziale = If(Stagione, "")
        Me.Text = Titolo
        txtCodice.Text = Codice
        edAnno.Text = Anno
        chkUsaStagioneArticolo.Checked = UsaStagione
    End Sub

    Private Sub frmCodiceArticolo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
            cmbStagione.Items.Clear()
            For Each st As DesvarManager.DesVar In New DesvarManager().leggi("STAGIONECOMM", "")
                cmbStagione.Items.Add(st.Codice & " - " & st.Descrizione, st.Codice)
            Next
            cmbStagione.SelectedValue = mStagioneIniziale
        Catch ex As Exception
            MyLog.SystemError("frmCodiceArticolo", "Errore nel caricamento delle stagioni", ex)
        End Try
        AbilitaStagione()
    End Sub

    Private Sub chkUsaStagioneArticolo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkUsaStagioneArticolo.CheckedChanged
        AbilitaStagione()
    End Sub

    Private Sub AbilitaStagione()
        edAnno.Enabled = chkUsaStagioneArticolo.Checked
        cmbStagione.Enabled = chkUsaStagioneArticolo.Checked
    End Sub

    ''' <summary>
    ''' Articles whose code starts with the typed text, visible in the registry, with their stock in
    ''' the shop (every shop with "%").
    ''' </summary>
    Private Function ComandoRicerca() As DbCommand
        Dim cmd As DbCommand = MyCastDB.NuovoCommand("SELECT Articolo.Articolo, Articolo.Descrizione, SUM(ISNULL(G.GiacenzaTotale, 0)) AS Disponibilita " & _
            "FROM Articolo LEFT OUTER JOIN Giacenza AS G ON Articolo.IDArticolo = G.IDArticolo AND G.IDNegozio LIKE @IDNegozio " & _
            "WHERE Articolo.Articolo LIKE @Codice AND Articolo.Stato = @StatoArticolo" & _
            If(UsaStagioneArticolo, " AND Articolo.Anno = @Anno AND REPLACE(REPLACE(Articolo.Stagione,'I','A'),'E','P') = @Stagione", "") & _
            " GROUP BY Articolo.Articolo, Articolo.Descrizione ORDER BY Articolo.Articolo")
        cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
        cmd.Parameters.Add(MyCastDB.NuovoParametro("@Codice", MyCastDB.tipiDati.Testo, 50))
        cmd.Parameters.Add(MyCastDB.NuovoParametro("@StatoArticolo", MyCastDB.tipiDati.Testo, 10))
        cmd.Parameters("@IDNegozio").Value = mIDNegozio
        cmd.Parameters("@Codice").Value = txtCodice.Text.Trim & "%"
        cmd.Parameters("@StatoArticolo").Value = Manager.ArticoliManager.Articolo.StatoArticolo2String(Manager.ArticoliManager.Articolo.StatoArticolo.Visibile)
        If UsaStagioneArticolo Then
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@Anno", MyCastDB.tipiDati.Testo, 5))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@Stagione", MyCastDB.tipiDati.Testo, 5))
            ' The year as stored (its last two digits) and the stored season mapped I->A and E->P
            ' against the season's first letter, as ArticoliManager.getIDArticolo compares them.
            cmd.Parameters("@Anno").Value = Strings.Right(Anno, 2)
            cmd.Parameters("@Stagione").Value = Strings.Left(Stagione, 1)
        End If
        Return cmd
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            Cursor.Current = Cursors.WaitCursor
            Dim codici As New List(Of String)
            Using cnn As DbConnection = SQLDatabase.getNewOpenConnection
                Dim cmd As DbCommand = ComandoRicerca()
                cmd.Connection = cnn
                Using dr As DbDataReader = cmd.ExecuteReader
                    While dr.Read
                        codici.Add(dr("Articolo").ToString)
                    End While
                End Using
            End Using
            Cursor.Current = Cursors.Default

            If codici.Count = 0 Then
                mCodiceArticolo = Nothing
            ElseIf codici.Count = 1 AndAlso String.Compare(codici(0), txtCodice.Text.Trim, True) = 0 Then
                mCodiceArticolo = codici(0)
            Else
                Dim lista As New SelectDialog(ComandoRicerca(), New Boolean() {True, True, True})
                lista.ShowDialog(Me)
                If lista.DialogResult = Windows.Forms.DialogResult.OK Then
                    mCodiceArticolo = lista.ArticoloSelezionato
                Else
                    mCodiceArticolo = frmDorvoRio.NESSUNA_SELEZIONE
                End If
                lista.Dispose()
            End If
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            MyLog.SystemError("frmCodiceArticolo", "Errore nella ricerca dell'articolo " & txtCodice.Text, ex)
            frmMsgBox.MostraMessaggio("Errore nella ricerca dell'articolo: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
