' Maintains supplier records: a grid lists the suppliers returned by ClientiManager for
' TipoCliente.Fornitore, and the edit fields show the one selected. Nothing loads on form Load;
' loading waits until the host reports this view as loaded, and then VistaCaricata fills the grid.
' ClienteSel and IDCliente hold the record being edited, and SalvaDati uses ClienteSel to choose
' between updating and creating. Init stops the grid's selection handler from reacting while its
' data source is being replaced. Deletion and the code-uniqueness check run their own SQL against
' the Cliente table.
Imports System.Data.Common
Imports DorvoRio.fendalia
Imports DorvoRio.Manager
Imports DorvoRio.Manager.ClientiManager

Public Class viewFornitori
    Inherits DorvoRio.viewBase

    ''' <summary>
    ''' Created in the constructor, before Load, so every handler can use it.
    ''' </summary>
    Private CLMng As ClientiManager
    ''' <summary>
    ''' Supplier currently shown; Nothing means new-record mode, in which saving creates and grid
    ''' selection changes are ignored.
    ''' </summary>
    Private ClienteSel As ClientiManager.Cliente
    ''' <summary>
    ''' Integer ID of the shown supplier; it is 0 when none is shown, which makes Aggiorna refuse to
    ''' run and is the key CancellaFornitore deletes by.
    ''' </summary>
    Private IDCliente As Integer

    ''' <summary>
    ''' False while the grid is being rebound, so SelectionChanged events raised by the rebind do
    ''' not reload the edit fields.
    ''' </summary>
    Private Init As Boolean = False


#Region "Shared Sub"


    Private Sub viewAnagraficaClienti_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        ' Only subscribes here; VistaCaricata does the first load once the host signals this view.
        AddHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata

    End Sub

    ''' <summary>
    ''' Reloads the supplier list and restores the selection. With no supplier selected it shows the
    ''' first row; otherwise it looks for the row whose IDCliente matches ClienteSel and falls back
    ''' to the first row if none matches.
    ''' </summary>
    Private Sub CaricaFornitori()

        Try

            Me.gridCliente.RootTable.RemoveFilter()

            ' Init brackets only the rebind, so the moves below do trigger SelectionChanged.
            Me.Init = False
            Me.gridCliente.DataSource = Me.CLMng.leggiClienti(TipoCliente.Fornitore)
            Me.Init = True

            If Me.ClienteSel Is Nothing Then

                Me.gridCliente.MoveFirst()

                If Me.gridCliente.GetValue("IDCliente") Is Nothing = False Then

                    ' False keeps focus where it is, since this runs on reload and not on a user
                    ' action.
                    Me.VisualizzaDatiCliente(Me.gridCliente.GetValue("IDCliente").ToString, False)

                End If

            Else

                Dim grigliaRow As Janus.Windows.GridEX.GridEXRow
                Dim rigaSelez As Integer = -1
                For Each grigliaRow In Me.gridCliente.GetRows()

                    ' Rows without an IDCliente value are skipped before CInt is applied.
                    If grigliaRow.Cells("IDCliente").Value Is Nothing = False AndAlso CInt(grigliaRow.Cells("IDCliente").Value) = Me.ClienteSel.IDCliente Then

                        rigaSelez = grigliaRow.RowIndex
                        Exit For

                    End If

                Next

                ' -1 means the selected supplier is not in the reloaded list.
                If rigaSelez <> -1 Then
                    Me.gridCliente.MoveToRowIndex(rigaSelez)

                Else
                    Me.gridCliente.MoveFirst()

                End If

            End If

        Catch ex As Exception
            common.MyLog.SystemError("viewFornitori", "Errore in CaricaFornitori", ex)

        End Try

    End Sub

    ''' <summary>
    ''' Deletes by IDCliente, which VisualizzaDatiCliente, Crea and Aggiorna keep in step with
    ''' ClienteSel. Afterwards PulisciFinestra clears ClienteSel, so CaricaFornitori lands on the
    ''' first row.
    ''' </summary>
    Private Sub CancellaFornitore()

        Try
            If frmMsgBox.MostraMessaggio("Vuoi veramente cancellare il Fornitore '" & ClienteSel.RagioneSociale & "'?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) = True Then

                'Cancello il Fornitore
                Dim SQLDelete As DbCommand

                SQLDelete = MyCastDB.NuovoCommand("DELETE FROM Cliente WHERE IDCliente=@IDCliente")
                SQLDelete.Parameters.Add(MyCastDB.NuovoParametro("IDCliente", MyCastDB.tipiDati.Intero, 50))

                SQLDelete.Parameters("IDCliente").Value = Me.IDCliente

                ' The connection is opened for this delete alone and closed when the Using block
                ' ends.
                Using Connessione As DbConnection = common.SQLDatabase.getNewOpenConnection()
                    SQLDelete.Connection = Connessione
                    SQLDelete.ExecuteNonQuery()
                End Using

                Me.PulisciFinestra()
                Me.CaricaFornitori()

            End If

        Catch ex As Exception
            common.MyLog.SystemError("viewFornitori", "Errore in CancellaFornitore", ex)
            ' On failure the window is neither cleared nor reloaded, so the supplier stays on
            ' screen.
            frmMsgBox.MostraMessaggio("Impossibile cancellare il fornitore.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)

        End Try

    End Sub


#End Region

#Region "Private Sub"

    ''' <summary>
    ''' Empties the edit fields only; ClienteSel and IDCliente are left to the caller.
    ''' </summary>
    Private Sub CancellaCampi()
        Me.edCAP.Text = ""
        Me.edCAPMerce.Text = ""
        Me.edCitta.Text = ""
        Me.edCittaMerce.Text = ""
        Me.edEMail.Text = ""
        Me.edFax.Text = ""
        Me.edCodice.Text = ""
        Me.edIndirizzo.Text = ""
        Me.edIndirizzoMerce.Text = ""
        Me.edPaese.Text = ""
        Me.edPaeseMerce.Text = ""
        Me.edPIVA.Text = ""
        Me.edProvincia.Text = ""
        Me.edProvinciaMerce.Text = ""
        Me.edRagSociale.Text = ""
        Me.edTelefono.Text = ""
        Me.edNote.Text = ""
    End Sub

    ''' <summary>
    ''' The ID arrives as grid text and goes through CInt, so a non-numeric value throws. IDCliente
    ''' is stored before the read, so if leggiCliente returns Nothing the fields keep their old
    ''' values while IDCliente already holds the new ID.
    ''' </summary>
    Private Sub VisualizzaDatiCliente(ByVal IDCliente As String, Optional ByVal Attiva As Boolean = True)

        Me.IDCliente = CInt(IDCliente)
        Me.ClienteSel = Me.CLMng.leggiCliente(IDCliente)

        If Me.ClienteSel Is Nothing = False Then

            With Me.ClienteSel

                Me.edCAP.Text = .CAP
                Me.edCAPMerce.Text = .CAPDestMerce
                Me.edCitta.Text = .Citta
                Me.edCittaMerce.Text = .CittaDestMerce
                Me.edEMail.Text = .EMail
                Me.edFax.Text = .Fax
                Me.edCodice.Text = .Codice
                Me.edIndirizzo.Text = .Indirizzo
                Me.edIndirizzoMerce.Text = .IndirizzoDestMerce
                Me.edPaese.Text = .Paese
                Me.edPaeseMerce.Text = .PaeseDestMerce
                Me.edPIVA.Text = .PIva
                Me.edProvincia.Text = .Provincia
                Me.edProvinciaMerce.Text = .ProvinciaDestMerce
                Me.edRagSociale.Text = .RagioneSociale
                Me.edTelefono.Text = .Telefono
                Me.edNote.Text = .Note

                If Attiva = True Then
                    Me.edRagSociale.Focus()
                    Me.edRagSociale.SelectAll()
                End If
            End With

        End If

    End Sub

    ''' <summary>
    ''' Vista is matched with Contains against this form's name. The handler unsubscribes first, so
    ''' the load and the MaxLength setup happen once.
    ''' </summary>
    Private Sub VistaCaricata(ByVal Vista As String)

        If Vista.Contains(Me.Name) = True Then

            RemoveHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata
            Me.CaricaFornitori()

            Dim PLMng As New PLManager
            Me.edCodice.MaxLength = PLMng.LunghezzaCodiceFornitore

        End If

    End Sub

    Private Sub Uscita()

        ' Unsubscribes again in case the view is closed before the loaded notification arrived.
        RemoveHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata
        frmDorvoRio.objCurrentView.UnloadObjectView()

    End Sub

#End Region

#Region "Public Sub"

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        Me.InitializeComponent()

        Me.CLMng = New ClientiManager

    End Sub

    ''' <summary>
    ''' The list is reloaded even when validation fails or the user answers No.
    ''' </summary>
    Private Sub SalvaDati()

        If Me.ClienteSel Is Nothing = False Then
            Me.Aggiorna()
        Else
            Me.Crea()
        End If
        Me.CaricaFornitori()

    End Sub

    ''' <summary>
    ''' Puts the window in new-record mode. Filtering is switched off while the grid moves to its
    ''' new-record row and is then set back to Manual.
    ''' </summary>
    Private Sub PulisciFinestra()
        Me.CancellaCampi()
        Me.ClienteSel = Nothing
        ' Assigning Nothing to an Integer stores 0.
        Me.IDCliente = Nothing

        Me.gridCliente.RootTable.RemoveFilter()
        Me.gridCliente.FilterMode = Janus.Windows.GridEX.FilterMode.None
        Me.gridCliente.MoveToNewRecord()
        Me.gridCliente.FilterMode = Janus.Windows.GridEX.FilterMode.Manual


    End Sub

    ''' <summary>
    ''' Runs validation first and then asks for confirmation. ClienteSel is set to the new object
    ''' before CaricaFornitori, so the reload searches for the new supplier's ID and selects its
    ''' row.
    ''' </summary>
    Private Sub Crea()
        If Me.ControllaInserimentoCampi Then

            If frmMsgBox.MostraMessaggio("Vuoi veramente creare il  fornitore '" & Me.edRagSociale.Text & "'?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) = True Then

                Try

                    'Inserisco un nuovo cliente
                    Dim objCliente As New Cliente(Me.edRagSociale.Text, Me.edPIVA.Text, Me.edIndirizzo.Text, Me.edCitta.Text, Me.edProvincia.Text, Me.edCAP.Text, Me.edPaese.Text, Me.edTelefono.Text, Me.edFax.Text, Me.edEMail.Text, Me.edCodice.Text, TipoCliente.Fornitore, Me.edIndirizzoMerce.Text, Me.edCittaMerce.Text, Me.edProvinciaMerce.Text, Me.edCAPMerce.Text, Me.edPaeseMerce.Text, Me.edNote.Text)
                    Me.CLMng.nuovo(objCliente)
                    Me.IDCliente = CInt(objCliente.IDCliente)
                    Me.ClienteSel = objCliente

                    Me.CaricaFornitori()

                    objCliente = Nothing

                    frmMsgBox.MostraMessaggio("Nuovo fornitore creato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)

                Catch ex As Exception

                    common.MyLog.SystemError("viewFornitore", "Errore in Crea", ex)
                    frmMsgBox.MostraMessaggio("Creazione fornitore non riuscita.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)

                End Try
            End If

        End If

    End Sub

    ''' <summary>
    ''' IDCliente &lt;&gt; Nothing is a test for a nonzero ID. This method does not reload the grid
    ''' itself; SalvaDati does that afterwards.
    ''' </summary>
    Private Sub Aggiorna()

        If Me.IDCliente <> Nothing Then

            If Me.ControllaInserimentoCampi Then

                ' Re-reads the stored record so the question shows the saved business name, not
                ' the edited one.
                If frmMsgBox.MostraMessaggio("Vuoi veramente aggiornare i dati del fornitore '" & Me.CLMng.leggiCliente(Me.IDCliente.ToString).RagioneSociale & "'?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) = True Then

                    Try

                        Dim objCliente As New Cliente(Me.IDCliente, Me.edRagSociale.Text, Me.edPIVA.Text, Me.edIndirizzo.Text, Me.edCitta.Text, Me.edProvincia.Text, Me.edCAP.Text, Me.edPaese.Text, Me.edTelefono.Text, Me.edFax.Text, Me.edEMail.Text, Me.edCodice.Text, TipoCliente.Fornitore, Me.edIndirizzoMerce.Text, Me.edCittaMerce.Text, Me.edProvinciaMerce.Text, Me.edCAPMerce.Text, Me.edPaeseMerce.Text, Me.edNote.Text)
                        Me.CLMng.modifica(objCliente)
                        Me.IDCliente = CInt(objCliente.IDCliente)
                        Me.ClienteSel = objCliente
                        objCliente = Nothing
                        frmMsgBox.MostraMessaggio("Aggiornamento dati effettuato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)

                    Catch ex As Exception
                        common.MyLog.SystemError("viewFornitore", "Errore in Aggiorna", ex)
                        frmMsgBox.MostraMessaggio("Salvataggio dati non riuscito.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)

                    End Try

                End If

            End If
        Else

            frmMsgBox.MostraMessaggio("Nessun Fornitore selezionato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)

        End If

    End Sub

    ''' <summary>
    ''' The business name is required. A non-empty code must pass AssociaCodice. A blank code is
    ''' accepted only if the user answers Yes, and that answer becomes the result.
    ''' </summary>
    Private Function ControllaInserimentoCampi() As Boolean
        'Questa funzione verifica se tutte le informazioni necessarie sono state inserite correttamente

        If Me.edRagSociale.Text.Trim() = "" Then

            frmMsgBox.MostraMessaggio("Ragione Sociale non inserita." & vbCr & "Impossibile registrare i dati senza questa informazione.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)

            Return False
        Else

            If Me.edCodice.Text <> "" Then
                Return Me.AssociaCodice(Me.edCodice.Text)
            Else

                Return frmMsgBox.MostraMessaggio("Codice fornitore non inserito." & vbCrLf & "Sei sicuro di non voler assegnare nessun codice al fornitore?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No)

            End If

        End If

    End Function

    ''' <summary>
    ''' Returns False if the code already belongs to another supplier or the check fails. Example:
    ''' while editing "Alfa" with its own code, the query returns "Alfa", the names match and the
    ''' result is True; in new-record mode any hit is a conflict.
    ''' </summary>
    Private Function AssociaCodice(ByVal Codice As String) As Boolean

        Dim Ragione As Object = Nothing

        Try

            Dim SQL As DbCommand

            ' The type filter is the first letter of the enum name, "F" for Fornitore. The code
            ' value is passed as a parameter.
            SQL = MyCastDB.NuovoCommand("SELECT RagioneSociale FROM Cliente WHERE Codice=@Codice AND Tipo='" & TipoCliente.Fornitore.ToString.Substring(0, 1) & "'", common.SQLDatabase.getDefaultOpenConnection)
            SQL.Parameters.Add(MyCastDB.NuovoParametro("@Codice", MyCastDB.tipiDati.Testo, 50))
            SQL.Parameters("@Codice").Value = Codice

            ' ExecuteScalar returns Nothing when no row matches, which means the code is free.
            Ragione = SQL.ExecuteScalar

        Catch ex As Exception
            common.MyLog.SystemError("viewFornitori", "Errore in AssociaCodice", ex)
            frmMsgBox.MostraMessaggio("Impossibile verificare il codice fornitore.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Return False
        End Try

        If Ragione Is Nothing = False AndAlso (Me.ClienteSel Is Nothing OrElse Ragione.ToString <> Me.ClienteSel.RagioneSociale) Then

            frmMsgBox.MostraMessaggio("Il codice fornitore inserito è già associato al fornitore '" & Ragione.ToString & "'.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Return False

        End If

        Return True

    End Function

    Private Sub btnSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalva.Click
        Me.SalvaDati()
    End Sub

    ''' <summary>
    ''' Only follows the grid after the first load and while a supplier is selected; in new-record
    ''' mode clicking rows does not overwrite the fields being typed.
    ''' </summary>
    Private Sub gridCliente_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridCliente.SelectionChanged

        If Init = True AndAlso Me.ClienteSel Is Nothing = False AndAlso Me.gridCliente.GetValue("IDCliente") Is Nothing = False Then
            Me.VisualizzaDatiCliente(Me.gridCliente.GetValue("IDCliente").ToString, False)
        End If

    End Sub

    Private Sub edEMail_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles edEMail.LostFocus
        Me.validaMail()
    End Sub

    Private Sub validaMail()

        If Me.edEMail.Text <> "" Then

            If Me.edEMail.Text.IndexOf("@") <= 0 OrElse Me.edEMail.Text.Substring(Me.edEMail.Text.IndexOf("@")).IndexOf(".") < 0 OrElse Me.edEMail.Text.Substring(Me.edEMail.Text.LastIndexOf(".") + 1).Length < 2 Then

                frmMsgBox.MostraMessaggio("Indirizzo mail non corretto.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                Me.edEMail.Focus()
                Me.edEMail.SelectAll()

            End If

        End If

    End Sub

#End Region

    Private Sub edTelefono_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles edTelefono.KeyPress

        ' Lets through digits, backspace (8), space (32) and delete (127); any other key is
        ' swallowed by setting Handled.
        If Not IsNumeric(e.KeyChar) And Not Asc(e.KeyChar) = 8 And Not Asc(e.KeyChar) = 32 And Not Asc(e.KeyChar) = 127 Then
            e.Handled = True
        End If

    End Sub

    Private Sub edFax_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles edFax.KeyPress
        ' Same filter as edTelefono.
        If Not IsNumeric(e.KeyChar) And Not Asc(e.KeyChar) = 8 And Not Asc(e.KeyChar) = 32 And Not Asc(e.KeyChar) = 127 Then
            e.Handled = True
        End If
    End Sub


    Private Sub cmdViewManager_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewManager.CommandClick

        ' Keys with no Case here are ignored.
        Select Case e.Command.Key

            Case "Esci" : Uscita()
            Case "Conferma" : Me.SalvaDati()
            Case "Nuovo" : Me.PulisciFinestra()
            Case "Cancella" : Me.CancellaFornitore()

        End Select

    End Sub

    Private Sub btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        Uscita()
    End Sub

End Class
