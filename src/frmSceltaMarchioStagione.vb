' Shows a dialog for choosing a season and a brand to import, filling both lists from the import
' database when the form loads. The OK handler checks the choices and stores them in two private
' fields, using "%" when the user confirms importing every brand. After a final Yes it closes with
' DialogResult.OK, so the caller reads the stagione and marchio properties once the dialog
' returns. Cancel clears both fields and closes with DialogResult.Cancel.
Imports System.Data.SqlClient

Public Class frmSceltaMarchioStagione
    ''' <summary>
    ''' Nothing means no usable choice; only the OK handler sets these fields, and Cancel resets
    ''' them.
    ''' </summary>
    Private mStagione As String = Nothing
    Private mMarchio As String = Nothing

    Public ReadOnly Property stagione() As String
        Get
            Return mStagione
        End Get
    End Property
    Public ReadOnly Property marchio() As String
        Get
            Return mMarchio
        End Get
    End Property

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If cmbStagione.SelectedItem Is Nothing Then
            frmMsgBox.MostraMessaggio("Seleziona una stagione da importare!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            cmbStagione.Focus()
            mStagione = Nothing
            Exit Sub
        Else
            mStagione = cmbStagione.SelectedValue
        End If

        ' With no brand selected, a Yes stores "%" as the marker for all brands; a No returns
        ' focus to the brand list and leaves the dialog open.
        If cmbMarchio.SelectedItem Is Nothing Then
            If frmMsgBox.MostraMessaggio("Sei sicuro di voler importare TUTTI i marchi presenti?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si, Nothing, Nothing) Then
                mMarchio = "%"
            Else
                cmbMarchio.Focus()
                mMarchio = Nothing
                Exit Sub
            End If
        Else
            mMarchio = cmbMarchio.SelectedValue
        End If


        ' Each missing choice above exits early, so the Else message shows only when a selected
        ' item yields a SelectedValue of Nothing.
        If Not mMarchio Is Nothing AndAlso Not mStagione Is Nothing Then
            Try
                ' When the brand is "%", the brand clause is left out of the question; a No keeps
                ' the dialog open with both fields already set.
                If frmMsgBox.MostraMessaggio("Avvio l'importazione degli articoli " & vbCrLf & _
                                             "della stagione '" & cmbStagione.Text & "' " & _
                                             IIf(mMarchio = "%", "", vbCrLf & _
                                                 " e del marchio '" & Trim(cmbMarchio.Text) & "' ") & " ?", _
                                             frmMsgBox.tipoFinestra.SiNo, _
                                             frmMsgBox.defaultposition.Si, Nothing, Nothing) Then

                    ' Setting DialogResult is what tells the caller the choice is confirmed;
                    ' Cancel sets it to Cancel instead.
                    DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()

                End If
            Catch ex As Exception
                frmMsgBox.MostraMessaggio("Errore nel carico degli articoli:" & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End Try
        Else
            frmMsgBox.MostraMessaggio("Seleziona una stagione o un marchio da importare!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End If

    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        mMarchio = Nothing
        mStagione = Nothing
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub caricaStagioni()
        ' The query text and connection string come from Manager.CFGManager; the adapter fills its
        ' first result table, named "Table" by default, which DataMember then selects.
        Dim cmd As New SqlCommand(Manager.CFGManager.SqlPerStagioniImportArticolo)
        Dim da As New SqlDataAdapter(cmd)
        Dim ds As New DataSet

        ' If loading fails, the error is shown and the season list stays empty, so OK keeps
        ' asking for a season.
        Try
            Using cnn As New SqlConnection(Manager.CFGManager.CnnImportAnagrafica)
                cnn.Open()
                cmd.Connection = cnn
                da.Fill(ds)
                cmbStagione.DataMember = "table"
                cmbStagione.DataSource = ds
                cmbStagione.DisplayMember = "SEASON"
                cmbStagione.ValueMember = "SEASON"
            End Using
        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore nel caricamento delle stagioni:" & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            ' The combo stays bound to the DataSet, so clearing this local reference does not
            ' empty the list.
            ds = Nothing
            da.Dispose()
        End Try

    End Sub

    Private Sub caricaMarchi()
        Dim cmd As New SqlCommand(Manager.CFGManager.SqlPerMarchiImportArticolo)
        Dim da As New SqlDataAdapter(cmd)
        Dim ds As New DataSet

        Try
            Using cnn As New SqlConnection(Manager.CFGManager.CnnImportAnagrafica)
                cnn.Open()
                cmd.Connection = cnn
                da.Fill(ds)
                cmbMarchio.DataMember = "table"
                cmbMarchio.DataSource = ds
                cmbMarchio.DisplayMember = "DESCRIZIONE"
                ' The list shows DESCRIZIONE, but the value stored in mMarchio, and later read
                ' from marchio, is SETMER.
                cmbMarchio.ValueMember = "SETMER"
            End Using
        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore nel caricamento dei marchi:" & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            ds = Nothing
            da.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Seasons and brands load one after the other, each on its own connection, so a failure in one
    ''' list still lets the other fill.
    ''' </summary>
    Private Sub frmImportArticoliCampionario_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        caricaStagioni()
        caricaMarchi()
    End Sub
End Class
