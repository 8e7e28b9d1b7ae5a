' Dialog that collects a customer's company name, tax identifiers, contact address and optional
' goods-destination address, checks them, and builds a ClientiManager.Cliente from the fields,
' storing it only when asked to. The constructor picks which buttons and sections show, loads an
' existing customer when given a positive id, and fills the text boxes from its arguments. OK,
' Salva and F10 all go through CreaCliente, which runs ControllaInserimentoCampi first and closes
' with DialogResult OK only after the record is built. Cancel and F4 close with Cancel. Callers
' read the outcome through the Cliente property once the dialog has closed.
Imports DorvoRio.Manager

Public Class frmNuovoCliente

    ''' <summary>
    ''' Zero means a new customer. The constructor sets it from its argument even when leggiCliente
    ''' finds nothing, so CreaCliente also checks that mCliente is Nothing before choosing the
    ''' create branch.
    ''' </summary>
    Private idcliente As Integer = 0
    ''' <summary>
    ''' Overwritten with the loaded customer's Tipo, and passed unchanged to every Cliente built
    ''' here.
    ''' </summary>
    Dim tipocliente As ClientiManager.TipoCliente = ClientiManager.TipoCliente.Cliente

    Dim CLMng As ClientiManager
    ''' <summary>
    ''' Holds the loaded customer until CreaCliente replaces it with the newly built one. Annulla
    ''' sets it to Nothing.
    ''' </summary>
    Dim mCliente As ClientiManager.Cliente

    ''' <summary>
    ''' Nothing after a cancel, and also when no customer was loaded and CreaCliente never
    ''' succeeded.
    ''' </summary>
    Public ReadOnly Property Cliente() As ClientiManager.Cliente
        Get
            Return mCliente
        End Get
    End Property

    Private Sub Uscita()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Annulla()
        ' Cleared so that a caller reading Cliente after Cancel gets Nothing, even if the
        ' constructor loaded an existing customer.
        mCliente = Nothing
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only two checks block outright: an empty company name, and both tax identifiers empty while
    ''' the invoices view is active. Every other check is a warning. Answering No focuses the field
    ''' concerned and returns False, and the first No stops the remaining checks.
    ''' </summary>
    Private Function ControllaInserimentoCampi() As Boolean
        If edRagSociale.Text.Trim = "" Then
            frmMsgBox.MostraMessaggio("E' necessario inserire la Ragione Sociale.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            edRagSociale.Focus()
            edRagSociale.SelectAll()
            Return False
        ElseIf frmDorvoRio.objCurrentView IsNot Nothing AndAlso frmDorvoRio.objCurrentView.myView IsNot Nothing AndAlso frmDorvoRio.objCurrentView.myView.Name = "DorvoRio.viewFatture" AndAlso edPIVA.Text.Trim = "" AndAlso edCodiceFiscale.Text.Trim = "" Then
            frmMsgBox.MostraMessaggio("E' necessario inserire la Partita Iva o il Codice Fiscale.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            edPIVA.Focus()
            edPIVA.SelectAll()
            Return False
        Else

            If edPIVA.Text <> "" Then
                ' Each message in the returned list is shown in turn, and the user must confirm
                ' every one to go on. An empty list means there is nothing to confirm.
                Dim listParam As List(Of String) = CLMng.validaPIVA(edPIVA.Text, idcliente)
                If listParam.Count > 0 Then
                    For Each param As String In listParam
                        If frmMsgBox.MostraMessaggio(param + vbCrLf + "Sei sicuro di voler proseguire?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) = False Then
                            edPIVA.Focus()
                            edPIVA.SelectAll()
                            Return False
                        End If
                    Next
                End If
            Else
                ' A missing VAT number prompts only when AbilitaFatture is set. Otherwise it
                ' passes silently.
                If CFGManager.AbilitaFatture Then
                    If frmMsgBox.MostraMessaggio("Non hai inserito la Partita Iva." & vbCrLf & "Sei sicuro di voler proseguire?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) = False Then
                        edPIVA.Focus()
                        edPIVA.SelectAll()
                        Return False
                    End If
                End If
            End If

            If edCodiceFiscale.Text <> "" Then
                Dim listParam As New List(Of String)
                ' The character at index 2 decides which validator runs. For "12345678901" it is
                ' '3', which is numeric, so validaPIVA checks the value. For "ABCDEF" it is 'C',
                ' so validaCF does. The Length > 2 guard keeps Substring from throwing on one- or
                ' two-character input, which goes to validaCF.
                If edCodiceFiscale.Text.Length > 2 AndAlso IsNumeric(edCodiceFiscale.Text.Substring(2, 1)) Then
                    listParam = CLMng.validaPIVA(edCodiceFiscale.Text, idcliente)
                Else
                    listParam = CLMng.validaCF(edCodiceFiscale.Text, idcliente)
                End If
                If listParam.Count > 0 Then
                    For Each param In listParam
                        If frmMsgBox.MostraMessaggio(param + vbCrLf + "Sei sicuro di voler proseguire?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) = False Then
                            edCodiceFiscale.Focus()
                            edCodiceFiscale.SelectAll()
                            Return False
                        End If
                    Next
                End If
            Else
                If CFGManager.AbilitaFatture Then
                    If frmMsgBox.MostraMessaggio("Non hai inserito il Codice Fiscale." & vbCrLf & "Sei sicuro di voler proseguire?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) = False Then
                        edCodiceFiscale.Focus()
                        edCodiceFiscale.SelectAll()
                        Return False
                    End If
                End If
            End If


            ' Any of these six blank fields (fax is not among them) triggers one combined warning.
            ' Focus then goes to the address box, whichever field was blank.
            If edIndirizzo.Text.Trim = "" OrElse edCAP.Text.Trim = "" OrElse
                edCitta.Text.Trim = "" OrElse
                edProvincia.Text.Trim = "" OrElse
                edPaese.Text.Trim = "" OrElse
                edTelefono.Text.Trim = "" Then

                If frmMsgBox.MostraMessaggio("Non hai inserito tutti i dati di recapito." & vbCrLf & "Sei sicuro di voler proseguire?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) = False Then
                    edIndirizzo.Focus()
                    edIndirizzo.SelectAll()
                    Return False
                End If

            End If


        End If

        Return True
    End Function

    ''' <summary>
    ''' With salva False, as from OK, the Cliente is only built and handed back through the
    ''' property, not stored. If validation fails, the dialog stays open.
    ''' </summary>
    Private Sub CreaCliente(Optional ByVal salva As Boolean = False)
        If Not ControllaInserimentoCampi() Then Exit Sub

        Try
            ' Create branch: the record has no id, and the values the form does not edit (e-mail,
            ' code, IVA, payment, notes and the rest) are passed as empty strings or Nothing.
            If idcliente = 0 OrElse mCliente Is Nothing Then
                Dim newcliente As New ClientiManager.Cliente(edRagSociale.Text, edPIVA.Text, edCodiceFiscale.Text,
                    edIndirizzo.Text, edCitta.Text, edProvincia.Text, edCAP.Text, edPaese.Text, edTelefono.Text, edFax.Text,
                    "", "", tipocliente,
                    edIndirizzoDestinazione.Text, edCittaDestinazione.Text, edProvinciaDestinazione.Text, edCAPDestinazione.Text, edPaeseDestinazione.Text,
                    Nothing, Nothing, "", "", "", "")
                If salva Then CLMng.nuovo(newcliente)
                mCliente = newcliente
                newcliente = Nothing
            Else
                ' Edit branch: values the form does not show are copied from the loaded mCliente,
                ' so saving keeps them instead of blanking them. The IVA code is passed as Nothing
                ' when the loaded customer has no IVA.
                Dim newcliente As New ClientiManager.Cliente(idcliente, edRagSociale.Text, edPIVA.Text, edCodiceFiscale.Text,
                    edIndirizzo.Text, edCitta.Text, edProvincia.Text, edCAP.Text, edPaese.Text, edTelefono.Text, edFax.Text,
                    mCliente.EMail, mCliente.Codice, tipocliente,
                    edIndirizzoDestinazione.Text, edCittaDestinazione.Text, edProvinciaDestinazione.Text, edCAPDestinazione.Text, edPaeseDestinazione.Text,
                    If(mCliente.IVA IsNot Nothing, mCliente.IVA.codice, Nothing), mCliente.Pagamento, mCliente.CapitaleSociale, mCliente.IscrizioneRegistro, mCliente.Note, mCliente.Note1)
                If salva Then CLMng.modifica(newcliente)
                mCliente = newcliente
                newcliente = Nothing
            End If
            Uscita()
        Catch ex As Exception
            ' If nuovo or modifica throws, mCliente is not replaced, the error is logged, and the
            ' dialog stays open so the user can retry or cancel.
            fendalia.common.MyLog.SystemError("frmNuovoCliente", "Errore in CreaCliente", ex)
            frmMsgBox.MostraMessaggio("Creazione cliente non riuscita.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Try
    End Sub

    Private Sub btnAnnulla_Click(sender As Object, e As EventArgs) Handles btnAnnulla.Click
        Annulla()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        CreaCliente()
    End Sub

    Private Sub frmNuovoCliente_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F4
                Annulla()
            Case Keys.F10
                ' F10 is the key of the button shown: Salva (which stores) when OK is hidden.
                CreaCliente(Not btnOK.Visible)
        End Select
    End Sub

    Private Sub frmNuovoCliente_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        'visualstyle
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        ' With invoicing disabled, the tax boxes are reset to a white background, matching the
        ' rule that their absence then raises no prompt.
        If CFGManager.AbilitaFatture = False Then
            edPIVA.BackColor = Color.White
            edCodiceFiscale.BackColor = Color.White
        End If
    End Sub

    Public Sub New(ByVal mostraBtnSalva As Boolean, ByVal mostraBtnOk As Boolean,
                   Optional ByVal mostraDestinazioneMerce As Boolean = False,
                   Optional ByVal ragSoc As String = "",
                   Optional ByVal piva As String = "",
                   Optional ByVal cf As String = "",
                   Optional ByVal tel As String = "",
                   Optional ByVal fax As String = "",
                   Optional ByVal ind As String = "",
                   Optional ByVal cap As String = "",
                   Optional ByVal citta As String = "",
                   Optional ByVal prov As String = "",
                   Optional ByVal paese As String = "",
                   Optional ByVal inddest As String = "",
                   Optional ByVal capdest As String = "",
                   Optional ByVal cittadest As String = "",
                   Optional ByVal provdest As String = "",
                   Optional ByVal paesedest As String = "",
                   Optional ByVal idcliente As Integer = 0)

        ' This call is required by the designer
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        btnSalva.Visible = mostraBtnSalva
        btnOK.Visible = mostraBtnOk
        ' Salva moves to a left position of 23 only when both buttons are shown. Otherwise it
        ' keeps its designer position.
        If mostraBtnOk AndAlso mostraBtnSalva Then btnSalva.Left = 23

        ' The form height follows the destination group: 511 when the group is shown, 366 when it
        ' is hidden.
        If mostraDestinazioneMerce Then
            Me.Height = 511
            gbDestinazione.Visible = True
        Else
            Me.Height = 366
            gbDestinazione.Visible = False
        End If

        CLMng = New ClientiManager

        ' The id is looked up as a string. If no customer is found, mCliente stays Nothing and
        ' tipocliente stays Cliente, so saving would create a new record.
        If idcliente > 0 Then
            Dim objcliente As ClientiManager.Cliente = CLMng.leggiCliente(CStr(idcliente))
            If objcliente IsNot Nothing Then
                mCliente = objcliente
                tipocliente = objcliente.Tipo
            End If
        End If
        Me.idcliente = idcliente

        ' The boxes are filled from the arguments, not from the loaded customer. An edit caller
        ' must pass the current values, or the edit branch saves whatever text is shown.
        edRagSociale.Text = ragSoc
        edPIVA.Text = piva
        edCodiceFiscale.Text = cf
        edTelefono.Text = tel
        edFax.Text = fax
        edIndirizzo.Text = ind
        edCitta.Text = citta
        edCAP.Text = cap
        edProvincia.Text = prov
        edPaese.Text = paese

        edIndirizzoDestinazione.Text = inddest
        edCittaDestinazione.Text = cittadest
        edCAPDestinazione.Text = capdest
        edProvinciaDestinazione.Text = provdest
        edPaeseDestinazione.Text = paesedest

    End Sub

    Private Sub soloNumeri(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles edCAP.KeyPress, edFax.KeyPress, edTelefono.KeyPress
        ' Lets through digits, backspace (8), delete (127) and space (32). Any other typed key,
        ' such as '+', '-' or '/', is discarded.
        If Not IsNumeric(e.KeyChar) And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 127 And Asc(e.KeyChar) <> 32 Then
            e.Handled = True
        End If
    End Sub

    Private Sub soloAlfanumerici(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles edCodiceFiscale.KeyPress, edPIVA.KeyPress
        ' Lets through digits, backspace, delete and the ASCII letters A–Z (65–90) and a–z
        ' (97–122). Spaces, punctuation and accented letters are discarded.
        If Not IsNumeric(e.KeyChar) And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 127 _
        And Not (Asc(e.KeyChar) > 64 And Asc(e.KeyChar) < 91) _
        And Not (Asc(e.KeyChar) > 96 And Asc(e.KeyChar) < 123) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Unlike OK, this stores the record, through nuovo for a new customer or modifica for a loaded
    ''' one.
    ''' </summary>
    Private Sub btnSalva_Click(sender As Object, e As EventArgs) Handles btnSalva.Click
        CreaCliente(True)
    End Sub

    Private Sub edCodiceFiscale_TextChanged(sender As Object, e As EventArgs) Handles edCodiceFiscale.TextChanged

    End Sub
End Class
