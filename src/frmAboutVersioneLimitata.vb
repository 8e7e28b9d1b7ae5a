''' <summary>
''' About box for the limited edition that also activates the software. Load fills the labels from
''' the assembly info and applies the shared visual style. Shown puts this machine's fingerprint,
''' taken from SecurityManager, in a text box and moves focus to the key box. The activate button
''' parses the key as a Long and checks it with CheckKey. On success it saves the key to
''' Generale.xml, sets the global Activated flag, confirms and closes; the cancel button just
''' closes.
''' </summary>
Public NotInheritable Class frmAboutVersioneLimitata

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        Dim applicationTitle As String
        ' If Title is empty, the assembly name without its extension is used instead.
        If My.Application.Info.Title <> "" Then
            applicationTitle = My.Application.Info.Title
        Else
            applicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        ' Initialize all of the text displayed on the About Box.
        LabelProductName.Text = My.Application.Info.ProductName
        LabelVersion.Text = String.Format("Versione {0}", My.Application.Info.Version.ToString)
        LabelCopyright.Text = My.Application.Info.Copyright
        LabelCompanyName.Text = "Esempio Software " & vbCrLf & " Via Roma, 1 " & vbCrLf & " 00000 Città (XX) " & vbCrLf & " Tel. +39 000 0000000 "

    End Sub

    Private Sub UiButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Close()
    End Sub

    Private Sub UiAttiva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UiAttiva.Click
        Dim secm As Manager.SecurityManager = New Manager.SecurityManager
        Dim KeyToValidate As Long
        'prima verifica l'integrità del valore
        If Long.TryParse(txtActivationKey.Text, KeyToValidate) Then
            'poi la valore è una chiave valida, effettua la validazione se è legata al Fingerprint
            If secm.CheckKey(KeyToValidate) Then
                'In caso di successo salva la chiave  e imposta come attivato il software
                Dim xmlconfig = New fendalia.common.XMLFileConfig(".\ConfigurationFiles\Generale.xml")
                ' Saves the key exactly as typed, not the parsed Long. TryParse accepts
                ' surrounding spaces and a leading sign, so " +123" passes the check but is stored
                ' with the space and the sign.
                xmlconfig.SetSetting("ActivationKey", txtActivationKey.Text)
                xmlconfig = Nothing
                ' The in-memory flag is set only after the setting is written. The XML path is
                ' relative to the current working directory.
                Manager.CFGManager.Activated = True
                frmMsgBox.MostraMessaggio("Software attivato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                Me.Close()
            Else
                frmMsgBox.MostraMessaggio("Il codice non è valido !", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End If
        Else
            ' Text that is not a number gets the same message as a key that fails CheckKey, so the
            ' user cannot tell the two cases apart.
            frmMsgBox.MostraMessaggio("Il codice non è valido !", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End If
    End Sub

    Private Sub UiAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UiAnnulla.Click
        Close()
    End Sub

    Private Sub frmAboutVersioneLimitata_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Dim secm As Manager.SecurityManager = New Manager.SecurityManager
        txtFingerPrint.Text = CStr(secm.GetFingerPrint())
        txtActivationKey.Focus()
    End Sub
End Class
