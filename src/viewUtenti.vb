' Maintains the Utente table through one edit form: the grid lists every user, selecting a row
' copies it into the edit fields, and saving either updates the selected user or inserts a new
' one. The field nomeUtenteSel links these steps, holding the original name of the user being
' edited; when it is Nothing or blank, saving treats the form as a new user. Load fills the type
' combo and the shop list before loading users, so those combos already hold values when the first
' row is shown. After each insert, update or delete, the grid is reloaded from the database.
Imports System.Data.Common
Imports DorvoRio.fendalia.common

Public Class viewUtenti
    Inherits viewBase

    ''' <summary>
    ''' Also acts as the mode flag: Nothing or blank means new-user mode, and any other value is the
    ''' key that Modifica uses to find the record, even if edNome has been changed.
    ''' </summary>
    Dim nomeUtenteSel As String = Nothing 'strg :to store the current selected Utente name in the grid

    Private Sub Esci()

        frmDorvoRio.objCurrentView.UnloadObjectView()

    End Sub

    Private Sub CaricaUtenti()


        ' Reads all five columns of every user into a fresh DataTable and rebinds the grid to it,
        ' so edits made elsewhere show up after each call.
        Dim cmdTemp As DbCommand
        Dim dtaTemp As DbDataAdapter
        cmdTemp = MyCastDB.NuovoCommand("SELECT Nome, Descrizione, [Password], [Tipo] , [IDNegozio] FROM Utente")
        Dim dttTemp As DataTable = New DataTable("Utenti")
        dtaTemp = MyCastDB.NuovoDataAdapter(cmdTemp)

        ' The connection is opened only for the Fill and disposed at the end of the block; the
        ' filled table stays usable afterwards because it is held in memory.
        Using cnnOtt As DbConnection = SQLDatabase.getNewOpenConnection
            cmdTemp.Connection = cnnOtt
            dtaTemp.Fill(dttTemp)
            gridUtenti.DataSource = dttTemp
        End Using

    End Sub

    Private Sub viewUtenti_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

        edConfermaPsw.Visible = False
        lblConfermaPsw.Visible = False

        ' The combo items are the enum member names, so VisualizzaUtente and the save checks
        ' compare against these names.
        For Each uteType As String In System.Enum.GetNames(GetType(CurrentUser.TipoUtente))
            comboTipo.Items.Add(uteType)
        Next

        CaricaNegozi()

        CaricaUtenti()
    End Sub

    Private Sub VisualizzaUtente()

        ' When the grid returns no Nome value, for example when no row is current, the form is
        ' cleared and drops back to new-user mode.
        If gridUtenti.GetValue("Nome") IsNot Nothing Then
            edNome.Text = gridUtenti.GetValue("Nome").ToString
            edDescrizione.Text = gridUtenti.GetValue("Descrizione").ToString

            ' The stored password is never shown; saving an existing user requires a password to
            ' be typed again.
            edPassword.Text = ""
            Dim Type As String = ""
            ' The stored type is lowercased before being assigned, so it selects the matching item
            ' when the enum names are lowercase.
            Type = gridUtenti.GetValue("Tipo").ToString.ToLower
            comboTipo.SelectedValue = Type
            ' Any exception while setting the shop value is ignored, so the shop combo keeps its
            ' previous value.
            Try
                cmbIDNegozio.Value = gridUtenti.GetValue("IDNegozio").ToString
            Catch ex As Exception

            End Try


            ' Clearing edPassword above can raise TextChanged, which shows the confirmation box;
            ' these lines hide it again after that handler has run.
            edConfermaPsw.Visible = False
            lblConfermaPsw.Visible = False

            nomeUtenteSel = gridUtenti.GetValue("Nome").ToString

        Else
            edNome.Text = ""
            edDescrizione.Text = ""
            edPassword.Text = ""
            comboTipo.SelectedValue = Nothing
            edConfermaPsw.Visible = False
            lblConfermaPsw.Visible = False
            nomeUtenteSel = Nothing
        End If

    End Sub

    Private Sub CancellaUtente()

        ' Does nothing unless an existing user is selected.
        If Not nomeUtenteSel Is Nothing AndAlso Not nomeUtenteSel.Trim = "" Then
            ' The logged-in user cannot be deleted, because the check compares against the current
            ' user's name.
            If CurrentUser.GetInstance.Nome = nomeUtenteSel Then
                frmMsgBox.MostraMessaggio("Impossibile cancellare l'utente corrente!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Else
                If frmMsgBox.MostraMessaggio("Sei sicuro di voler cancellare l'utente '" & nomeUtenteSel & "'?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
                    CurrentUser.GetInstance.Cancella(nomeUtenteSel)
                    ' Resets the selection before reloading, so a later save cannot target the
                    ' deleted name.
                    nomeUtenteSel = Nothing
                    CaricaUtenti()
                End If
            End If
        End If

    End Sub

    Private Sub AggiornaUtente()

        Dim Gruppo As CurrentUser.TipoUtente

        If Not nomeUtenteSel Is Nothing AndAlso Not nomeUtenteSel.Trim = "" Then

            If frmMsgBox.MostraMessaggio("Sei sicuro di voler modificare i dati dell'utente '" & nomeUtenteSel & "'?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
                'Aggiornamento
                ' controllo Nome
                If edNome.Text.Trim = "" Then : frmMsgBox.MostraMessaggio("Nome non definito.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing) : edNome.Select() : Exit Sub : End If

                ' The duplicate check runs only on a rename; keeping the same name would otherwise
                ' match the user's own row.
                If Not edNome.Text = nomeUtenteSel Then
                    If ControllaSeEsistente(edNome.Text) Then : frmMsgBox.MostraMessaggio("Utente già definito.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing) : edNome.Select() : Exit Sub : End If
                End If
                ' controllo password
                If edPassword.Text.Trim = "" Then : frmMsgBox.MostraMessaggio("Password non inserita!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing) : edPassword.Select() : Exit Sub : End If
                ' The confirmation is checked only while its box is visible, which happens after
                ' any password edit or in new-user mode.
                If edConfermaPsw.Visible Then
                    If Not edConfermaPsw.Text = edPassword.Text Then : frmMsgBox.MostraMessaggio("Password differente da quella confermata.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing) : edConfermaPsw.Select() : Exit Sub : End If
                End If

                If comboTipo.SelectedValue Is Nothing Then : frmMsgBox.MostraMessaggio("Tipo utente non selezionato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing) : comboTipo.Select() : Exit Sub : End If

                ' The type is chosen by a case-insensitive name match: "Amministratore" gives
                ' amministratore, and any other selected name gives operatore.
                If comboTipo.SelectedValue.ToString.ToLower = CurrentUser.TipoUtente.amministratore.ToString.ToLower Then
                    Gruppo = CurrentUser.TipoUtente.amministratore
                Else
                    Gruppo = CurrentUser.TipoUtente.operatore
                End If

                ' With no shop selected, Nothing is passed as the shop; otherwise the combo's
                ' Value is passed as text.
                If cmbIDNegozio.SelectedItem Is Nothing Then
                    CurrentUser.GetInstance.Modifica(nomeUtenteSel, edNome.Text, edPassword.Text, edDescrizione.Text, Gruppo, Nothing)
                Else
                    CurrentUser.GetInstance.Modifica(nomeUtenteSel, edNome.Text, edPassword.Text, edDescrizione.Text, Gruppo, cmbIDNegozio.Value.ToString)
                End If
                ' Tracks the new name so that a second save after a rename targets the renamed
                ' record.
                nomeUtenteSel = edNome.Text
                CaricaUtenti()
            Else
                ' Answering No does not just cancel; it clears the form and switches to new-user
                ' mode.
                NuovoUtente()
            End If
        Else
            ' New-user path: a blank name is skipped silently, with no message shown.
            If Not edNome.Text.Trim = "" Then
                If frmMsgBox.MostraMessaggio("Sei sicuro di voler inserire il nuovo utente '" & edNome.Text & "'?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
                    'Aggiornamento
                    If ControllaSeEsistente(edNome.Text) Then : frmMsgBox.MostraMessaggio("Utente già definito.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing) : edNome.Select() : Exit Sub : End If
                    ' controllo password
                    If edPassword.Text.Trim = "" Then
                        ' Unlike an update, a new user may be saved with an empty password once
                        ' the user confirms this.
                        If Not frmMsgBox.MostraMessaggio("Password non inserita." & vbCr & "Sei sicuro di non voler inserire una password?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
                            edPassword.Select() : Exit Sub
                        End If
                    End If
                    If edConfermaPsw.Visible Then
                        If Not edConfermaPsw.Text = edPassword.Text Then : frmMsgBox.MostraMessaggio("Password differente da quella confermata.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing) : edConfermaPsw.Select() : Exit Sub : End If
                    End If

                    If comboTipo.SelectedValue Is Nothing Then : frmMsgBox.MostraMessaggio("Tipo utente non selezionato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing) : comboTipo.Select() : Exit Sub : End If

                    If comboTipo.SelectedValue.ToString.ToLower = CurrentUser.TipoUtente.amministratore.ToString.ToLower Then
                        Gruppo = CurrentUser.TipoUtente.amministratore
                    Else
                        Gruppo = CurrentUser.TipoUtente.operatore
                    End If
                    If cmbIDNegozio.SelectedItem Is Nothing Then
                        CurrentUser.GetInstance.Nuovo(edNome.Text, edPassword.Text, edDescrizione.Text, Gruppo, Nothing)
                    Else
                        CurrentUser.GetInstance.Nuovo(edNome.Text, edPassword.Text, edDescrizione.Text, Gruppo, cmbIDNegozio.Value.ToString)
                    End If
                    nomeUtenteSel = edNome.Text
                    CaricaUtenti()
                Else
                    NuovoUtente()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns True when a row with exactly this name exists; the parameter is sized to 50
    ''' characters of text.
    ''' </summary>
    Private Function ControllaSeEsistente(ByVal NomeUtente As String) As Boolean

        Dim cmdTemp As DbCommand
        cmdTemp = MyCastDB.NuovoCommand("SELECT Nome FROM Utente WHERE ( Nome = @Nome ) ")
        cmdTemp.Parameters.Add(MyCastDB.NuovoParametro("@Nome", MyCastDB.tipiDati.Testo, 50))
        Using cnnOtt As DbConnection = SQLDatabase.getNewOpenConnection
            cmdTemp.Connection = cnnOtt
            cmdTemp.Parameters("@Nome").Value = NomeUtente
            Dim objTemp As Object = cmdTemp.ExecuteScalar()
            ' ExecuteScalar returns Nothing when no row matches, so Nothing or DBNull both mean
            ' the name is free.
            If objTemp Is Nothing OrElse objTemp Is Convert.DBNull Then : Return False : End If
            Return True
        End Using

    End Function

    Private Sub NuovoUtente()

        ' Sets the form to new-user mode before the fields are cleared, which matters for
        ' AggiornaUtente's branch.
        nomeUtenteSel = Nothing

        edNome.Text = ""
        edDescrizione.Text = ""
        comboTipo.SelectedValue = CurrentUser.TipoUtente.operatore.ToString()
        edPassword.Text = ""
        edConfermaPsw.Clear()

        ' Shown here as well as by edPassword_TextChanged, because setting an already empty
        ' password may not raise TextChanged.
        edConfermaPsw.Visible = True
        lblConfermaPsw.Visible = True
        'Riseleziono l'unico negozio
        Try : cmbIDNegozio.Value = Manager.CFGManager.IDNegozio : Catch ex As Exception : End Try

    End Sub

    Private Sub CaricaNegozi()

        ' Both False flags are passed to ListaNegozi unchanged; the returned list becomes the
        ' combo's data source.
        Dim mngN As New Manager.NegoziManager
        Dim nngSel As Manager.NegoziManager.Negozio = Nothing
        Dim listTemp As List(Of Manager.NegoziManager.Negozio) = mngN.ListaNegozi(False, False)

        cmbIDNegozio.Clear()
        cmbIDNegozio.DataSource = listTemp
        listTemp = Nothing
        mngN = Nothing
        nngSel = Nothing
    End Sub

    Private Sub gridUtenti_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridUtenti.SelectionChanged

        ' Each change of the selected row reloads the edit fields and replaces nomeUtenteSel.
        VisualizzaUtente()

    End Sub

    Private Sub edPassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edPassword.TextChanged

        ' Any password edit clears the confirmation and requires it to be typed again before
        ' saving.
        edConfermaPsw.Clear()
        edConfermaPsw.Visible = True
        lblConfermaPsw.Visible = True

    End Sub

    Private Sub btnSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalva.Click
        AggiornaUtente()
    End Sub

    Private Sub btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        Esci()
    End Sub

    Private Sub cmdViewManager_CommandClick(ByVal sender As System.Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewManager.CommandClick

        ' Command keys that match none of these cases are ignored.
        Select Case e.Command.Key
            Case "Esci" : Esci()
            Case "Conferma" : AggiornaUtente()
            Case "Cancella" : CancellaUtente()
            Case "Nuovo" : NuovoUtente()
        End Select
    End Sub


End Class
