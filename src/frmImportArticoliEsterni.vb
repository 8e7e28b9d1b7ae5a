Imports System.Data.SqlClient

''' <summary>
''' Season and brand are returned through stagione and marchio, which btnAnnulla_Click clears.
''' </summary>
Public Class frmImportArticoliEsterni

    Private mStagione As String = Nothing
    Public ReadOnly Property stagione() As String
        Get
            Return mStagione
        End Get
    End Property

    Private mMarchio As String = Nothing
    Public ReadOnly Property marchio() As String
        Get
            Return mMarchio
        End Get
    End Property

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' SelectedItem is Nothing when the user picked nothing or the season list failed to load;
        ' the season is mandatory, so the field is reset and the dialog stays open.
        If cmbStagione.SelectedItem Is Nothing Then
            frmMsgBox.MostraMessaggio("Seleziona una stagione da importare!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            cmbStagione.Focus()
            mStagione = Nothing
            Exit Sub
        Else
            ' SelectedValue is the SEASON column, because caricaStagioni binds both DisplayMember
            ' and ValueMember to it.
            mStagione = cmbStagione.SelectedValue
        End If
        If cmbMarchio.SelectedItem Is Nothing Then
            ' An empty brand selection is allowed only after the user confirms importing every
            ' brand; answering No keeps the dialog open with the brand reset.
            If Not frmMsgBox.MostraMessaggio("Sei sicuro di voler importare TUTTI i marchi presenti?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si, Nothing, Nothing) Then
                cmbMarchio.Focus()
                mMarchio = Nothing
                Exit Sub
            Else
                ' No brand chosen returns '%', the SQL LIKE wildcard, instead of Nothing, so
                ' marchio is never Nothing after OK.
                mMarchio = "%"
            End If
        Else
            ' Returns the SETMER code, not the displayed description.
            mMarchio = cmbMarchio.SelectedValue
        End If
        ' Both fields were just assigned, so this else branch runs only if a combo's SelectedValue
        ' came back Nothing; And evaluates both tests, which is harmless here.
        If mMarchio IsNot Nothing And mStagione IsNot Nothing Then
            Try
                ' Prefixing spaces and then trimming gives the brand text without outer blanks,
                ' e.g. "ABC " becomes "ABC"; with no brand chosen the text is empty.
                If frmMsgBox.MostraMessaggio("Avvio l'importazione degli articoli " & vbCrLf & "della stagione " & cmbStagione.Text & vbCrLf & " e del marchio " & Trim("  " & cmbMarchio.Text) & " ?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si, Nothing, Nothing) Then
                    ' The dialog closes only on a Yes answer; on No, stagione and marchio keep
                    ' their new values but the form stays open for another attempt.
                    Me.DialogResult = DialogResult.OK
                    Me.Close()
                End If
            Catch ex As Exception
                ' The Try covers only the confirmation and closing, so any exception from them is
                ' shown and the dialog stays open.
                frmMsgBox.MostraMessaggio("Errore nel carico degli articoli:" & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End Try
        Else
            frmMsgBox.MostraMessaggio("Seleziona una stagione o un marchio da importare!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Clearing both fields means a caller reading the properties after Cancel never sees values
    ''' from an earlier, unconfirmed OK attempt.
    ''' </summary>
    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        mMarchio = Nothing
        mStagione = Nothing
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' REPLACE is used only for sorting: SEASON1 maps A to Z, so in descending order a season "21A"
    ''' sorts as "21Z", above "21E"; SEASON1 is never displayed.
    ''' </summary>
    Private Sub caricaStagioni()
        ' PRELEVO LE STAGIONI DISPONIBILI
        Dim sql As New SqlCommand("SELECT DISTINCT SEASON, REPLACE(SEASON,'A','Z') AS SEASON1 FROM VMATERIAL WHERE (TIPLIS = '1I') ORDER BY SEASON1 DESC")
        Dim dataAdapter As SqlDataAdapter = New SqlDataAdapter(sql)
        Dim dataSet As New DataSet
        Try
            Using cnn As New SqlConnection(Manager.CFGManager.CnnImportAnagrafica)
                cnn.Open()
                sql.Connection = cnn
                ' The connection is already open, so Fill leaves it open and the Using block
                ' closes it.
                dataAdapter.Fill(dataSet)
                ' Fill names its first table "Table"; DataSet table lookup ignores case here, so
                ' "table" finds it.
                cmbStagione.DataMember = "table"
                ' Each loader catches its own errors, so a failed query leaves that combo empty,
                ' and btnOK_Click then treats it as nothing selected.
                cmbStagione.DataSource = dataSet
                cmbStagione.DisplayMember = "SEASON"
                cmbStagione.ValueMember = "SEASON"
            End Using
        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore nel caricamento delle stagioni:" & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            ' Only the local reference is cleared; the combo keeps the DataSet as its DataSource.
            dataSet = Nothing
            dataAdapter.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The LEFT JOIN keeps every SETMER code even without an Italian description, and ISNULL falls
    ''' back to the code, so DESCRIZIONE is never null; DISTINCT works on the code and description
    ''' pair, so a code with several IT descriptions appears once per description.
    ''' </summary>
    Private Sub caricaMarchi()
        ' PRELEVO IL BRAND DISPONIBILE
        Dim sql As New SqlCommand("SELECT DISTINCT VMATERIAL.SETMER, ISNULL(LOV_TVM3T.DESCRIZIONE, VMATERIAL.SETMER) AS DESCRIZIONE FROM VMATERIAL LEFT OUTER JOIN LOV_TVM3T ON VMATERIAL.SETMER = LOV_TVM3T.CODICE AND LOV_TVM3T.SPRAS = 'IT' WHERE (VMATERIAL.SETMER IS NOT NULL) ORDER BY SETMER,DESCRIZIONE")
        Dim dataAdapter As SqlDataAdapter = New SqlDataAdapter(sql)
        Dim dataSet As New DataSet
        Try
            Using cnn As New SqlConnection(Manager.CFGManager.CnnImportAnagrafica)
                cnn.Open()
                sql.Connection = cnn
                dataAdapter.Fill(dataSet)
                cmbMarchio.DataMember = "table"
                cmbMarchio.DataSource = dataSet
                cmbMarchio.DisplayMember = "DESCRIZIONE"
                ' The code, not DESCRIZIONE, is what btnOK_Click returns through marchio.
                cmbMarchio.ValueMember = "SETMER"
            End Using
        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore nel caricamento dei marchi:" & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            dataSet = Nothing
            dataAdapter.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Both combos are filled before the form is shown; the brand load runs even when the season
    ''' load fails.
    ''' </summary>
    Private Sub frmImportArticoliCampionario_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        My.Forms.frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        caricaStagioni()
        caricaMarchi()
    End Sub
End Class
