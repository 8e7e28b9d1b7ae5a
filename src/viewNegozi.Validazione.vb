' Handles input checks and edits on the shop form: keystroke filters for phone and fax, an e-mail
' format check when the box loses focus, and a guarded edit flow for several sync dates. Each date
' box starts read-only. A button asks for confirmation and unlocks it, then Enter (and, for most
' boxes, leaving the box) runs a validator. The validator locks the box again, rejects unparsable,
' minimum or future dates, asks for confirmation, stores the date through NGMng and only then
' copies it into mNegozio. The startup date also needs ExportStartUPStrategy to build and deliver
' an XML file before it is stored, and a reset action clears the sell-out and startup dates
' together.
Imports Janus.Windows
Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls
Imports Janus.Windows.EditControls
Imports System.Xml
Imports DorvoRio.Manager
Imports System.Threading
Imports System.Collections.Generic


Partial Public Class viewNegozi
    Inherits viewBase


    Private Sub edTelefono_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles edTelefono.KeyPress

        ' A key passes when IsNumeric accepts its character or its code is 8 (backspace), 32
        ' (space) or 127 (delete). Any other key, such as a letter, is swallowed by setting
        ' Handled. VB's And evaluates every term, but each term only reads the key, so that has no
        ' side effect.
        If Not IsNumeric(e.KeyChar) And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 32 And Asc(e.KeyChar) <> 127 Then

            ' L'utente ha inserito un carattere non numerico
            ' la sequenza è stata eliminata impostando ad 1
            ' il valore di e.Handled

            e.Handled = True

        End If

    End Sub

    Private Sub edFax_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles edFax.KeyPress


        ' Same filter as the phone box: only keys IsNumeric accepts plus backspace, space and
        ' delete reach the text.
        If Not IsNumeric(e.KeyChar) And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 32 And Asc(e.KeyChar) <> 127 Then
            e.Handled = True
        End If

    End Sub

    Private Sub edMail_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles edMail.Leave
    End Sub

    ''' <summary>
    ''' The format check runs on LostFocus, so the user is told about a bad address as soon as they
    ''' move away from the box.
    ''' </summary>
    Private Sub edMail_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles edMail.LostFocus
        validaMail()
    End Sub

    ''' <summary>
    ''' On failure the message is shown, and focus returns to the box with its text selected, so the
    ''' next typing replaces the wrong address.
    ''' </summary>
    Private Sub validaMail()

        ' la mail potrebbe non essere blankata
        If edMail.Text = "" Then
            ' An empty box is accepted because the e-mail address is optional.
            Exit Sub
        Else
            ' The @ must exist and must not be the first character. For example, "@x.it" gives
            ' IndexOf 0 and goes to the error.
            If edMail.Text.IndexOf("@") > 0 Then
                If edMail.Text.LastIndexOf(".") < edMail.Text.IndexOf("@") Then
                    GoTo mailerror
                End If
            Else
                GoTo mailerror
            End If
            If edMail.Text.Substring(edMail.Text.LastIndexOf(".") + 1).Length < 2 Then
                GoTo mailerror
            End If
            Exit Sub
        End If
mailerror:
        frmMsgBox.MostraMessaggio("Indirizzo mail non corretto.", frmMsgBox.tipoFinestra.Ok)
        edMail.Focus()
        edMail.SelectAll()

    End Sub

    ''' <summary>
    ''' The dialog defaults to No, so only an explicit Yes unlocks the box. SelectAll lets the new
    ''' date overwrite the old text.
    ''' </summary>
    Private Sub btnRicezioneSync_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRicezioneSync.Click
        If frmMsgBox.MostraMessaggio("Sei sicuro di voler cambiare la data di ultimo invio dei dati al negozio?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) = True Then
            dtaRicezioneSync.ReadOnly = False
            dtaRicezioneSync.Focus()
            dtaRicezioneSync.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Enter is one of the two ways to commit the edited date; the other is the LostFocus handler
    ''' below.
    ''' </summary>
    Private Sub dtaRicezioneSync_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtaRicezioneSync.KeyDown
        If e.KeyValue = Keys.Enter Then
            validaDtaRicezione()
        End If
    End Sub

    Private Sub validaDtaRicezione()
        ' resp stays True unless the date is both confirmed and saved. The final branch uses it to
        ' decide what the box shows and where focus goes.
        Dim resp As Boolean = True
        Dim dtaAppoggio As DateTime
        ' The box is locked first. The LostFocus handler validates only while the box is editable,
        ' so message boxes that take focus later do not start this routine again.
        dtaRicezioneSync.ReadOnly = True
        ' TryParse returns False on unparsable text. The MinValue test also rejects text that
        ' parses to DateTime.MinValue, which is what the boxes show after a reset.
        If DateTime.TryParse(dtaRicezioneSync.Text, dtaAppoggio) = True And dtaAppoggio <> DateTime.MinValue Then
        Else
            GoTo dataerrata
        End If
        ' A future date is refused with a message. resp stays True, so the typed text remains in
        ' the now read-only box and focus returns to it.
        If dtaAppoggio > Now Then
            frmMsgBox.MostraMessaggio("Non è possibile inserire una data futura!", frmMsgBox.tipoFinestra.Ok)
        Else
            If frmMsgBox.MostraMessaggio("Confermi la data " & dtaAppoggio.ToString() & "?", frmMsgBox.tipoFinestra.SiNo) = True Then
                Try
                    ' The manager is called before mNegozio is changed. If the call throws, the
                    ' catch shows the error and mNegozio keeps its previous date.
                    NGMng.ImpostaDataRicezioneDaServer(mNegozio, dtaAppoggio, True)
                    mNegozio.dataRicezioneDaServer = dtaAppoggio
                    resp = False
                Catch ex As Exception
                    frmMsgBox.MostraMessaggio("Errore in aggiornamento della data:" & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok)
                End Try
            Else
            End If
        End If
        ' After a successful save, the box is rewritten from mNegozio so it shows the stored value
        ' in the standard ToString format. An empty nullable gives an empty box. Focus then moves
        ' back to the edit button.
        If resp = False Then
            If mNegozio.dataRicezioneDaServer.HasValue Then
                dtaRicezioneSync.Text = mNegozio.dataRicezioneDaServer.Value.ToString
            Else
                dtaRicezioneSync.Text = ""
            End If
            btnRicezioneSync.Focus()
        Else
            dtaRicezioneSync.Focus()
        End If

        Exit Sub
' Invalid text lands here. The box is already read-only and keeps the bad text, and focus goes
' back to it after the message.
dataerrata:
        frmMsgBox.MostraMessaggio("Data inserita non corretta.", frmMsgBox.tipoFinestra.Ok)
        dtaRicezioneSync.Focus()
    End Sub

    ''' <summary>
    ''' The routine validates only while the box is still editable, so a plain focus change on a
    ''' locked box does nothing.
    ''' </summary>
    Private Sub dtaRicezioneSync_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtaRicezioneSync.LostFocus
        If dtaRicezioneSync.ReadOnly = False Then
            validaDtaRicezione()
        End If
    End Sub

    ''' <summary>
    ''' This mirrors btnRicezioneSync for the other sync date: confirm with No as default, then
    ''' unlock and select the text.
    ''' </summary>
    Private Sub btnInvioSync_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInvioSync.Click
        If frmMsgBox.MostraMessaggio("Sei sicuro di voler cambiare la data di ultima ricezione dei dati dal negozio?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) = True Then
            dtaInvioSync.ReadOnly = False
            dtaInvioSync.Focus()
            dtaInvioSync.SelectAll()
        End If

    End Sub

    Private Sub dtaInvioSync_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtaInvioSync.KeyDown
        If e.KeyValue = Keys.Enter Then
            validaDtaInvio()
        End If

    End Sub

    Private Sub dtaInvioSync_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtaInvioSync.LostFocus
        If dtaInvioSync.ReadOnly = False Then
            validaDtaInvio()
        End If
    End Sub

    ''' <summary>
    ''' Same steps as validaDtaRicezione, applied to dtaInvioSync and stored through
    ''' NGMng.ImpostaDataInvioAServer into mNegozio.dataInvioAServer.
    ''' </summary>
    Private Sub validaDtaInvio()
        Dim resp As Boolean = True
        Dim dtaAppoggio As DateTime
        dtaInvioSync.ReadOnly = True
        If DateTime.TryParse(dtaInvioSync.Text, dtaAppoggio) = True And dtaAppoggio <> DateTime.MinValue Then
        Else
            GoTo dataerrata
        End If
        If dtaAppoggio > Now Then
            frmMsgBox.MostraMessaggio("Non è possibile inserire una data futura!", frmMsgBox.tipoFinestra.Ok)
        Else
            If frmMsgBox.MostraMessaggio("Confermi la data " & dtaAppoggio.ToString() & "?", frmMsgBox.tipoFinestra.SiNo) = True Then
                Try
                    ' The save runs before mNegozio.dataInvioAServer is updated. A failure leaves
                    ' the model unchanged and resp True.
                    NGMng.ImpostaDataInvioAServer(mNegozio, dtaAppoggio, True)
                    mNegozio.dataInvioAServer = dtaAppoggio
                    resp = False
                Catch ex As Exception
                    frmMsgBox.MostraMessaggio("Errore in aggiornamento della data:" & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok)
                End Try
            Else
            End If
        End If
        ' A saved date is shown back from the model, or an empty text if the nullable has no
        ' value, and focus goes to btnInvioSync.
        If resp = False Then
            If mNegozio.dataInvioAServer.HasValue Then
                dtaInvioSync.Text = mNegozio.dataInvioAServer.Value.ToString
            Else
                dtaInvioSync.Text = ""
            End If
            btnInvioSync.Focus()
        Else
            dtaInvioSync.Focus()
        End If

        Exit Sub
dataerrata:
        frmMsgBox.MostraMessaggio("Data inserita non corretta.", frmMsgBox.tipoFinestra.Ok)
        dtaInvioSync.Focus()
    End Sub

    ''' <summary>
    ''' The two boxes are set to show DateTime.MinValue, and mNegozio.SyncDradetix and
    ''' mNegozio.DataStartUP take the same value, so a later refused edit restores the box from them.
    ''' </summary>
    Private Sub resettaSyncDradetix()
        If frmMsgBox.MostraMessaggio("Sei sicuro di voler annullare l'invio dati a Elverix?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) = True Then
            Try
                ' The reset is stored first. If ResettaSyncStrategi throws, neither the two
                ' mNegozio fields nor the two boxes change.
                NGMng.ResettaSyncStrategi(mNegozio)
                mNegozio.SyncDradetix = DateTime.MinValue
                mNegozio.DataStartUP = DateTime.MinValue
                dtaStartUP.Text = DateTime.MinValue.ToString
                dtaSyncDradetix.Text = DateTime.MinValue.ToString
            Catch ex As Exception
                frmMsgBox.MostraMessaggio("Errore in annullamento invio dati a Elverix:" & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Here the final branch runs the other way round. When the date was not saved (refused,
    ''' invalid or failed), the box is reset from mNegozio.SyncDradetix and focus moves to the button.
    ''' When it was saved, focus stays in the box.
    ''' </summary>
    Private Sub validaDtaSyncDradetix()
        Dim resp As Boolean = True
        Dim dtaAppoggio As DateTime
        dtaSyncDradetix.ReadOnly = True
        ' Invalid text does not jump to a label here. It shows the message and falls through to
        ' the final branch with resp still True.
        If DateTime.TryParse(dtaSyncDradetix.Text, dtaAppoggio) = True And dtaAppoggio <> DateTime.MinValue Then
            If dtaAppoggio > Now Then
                frmMsgBox.MostraMessaggio("Non è possibile inserire una data futura!", frmMsgBox.tipoFinestra.Ok)
            Else
                If frmMsgBox.MostraMessaggio("Confermi la data " & dtaAppoggio.ToString() & "?", frmMsgBox.tipoFinestra.SiNo) = True Then
                    Try
                        ' mNegozio.SyncDradetix is written only after ImpostaDataSyncStrategi
                        ' returns without an exception.
                        NGMng.ImpostaDataSyncStrategi(mNegozio, dtaAppoggio)
                        mNegozio.SyncDradetix = dtaAppoggio
                        resp = False
                    Catch ex As Exception
                        frmMsgBox.MostraMessaggio("Errore in aggiornamento della data:" & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok)
                    End Try
                Else
                End If
            End If
        Else
            frmMsgBox.MostraMessaggio("Data inserita non corretta.", frmMsgBox.tipoFinestra.Ok)
        End If
        If resp = True Then
            ' After a reset this shows DateTime.MinValue's text. The validator rejects that text
            ' as invalid, so the reset value cannot be saved again unchanged.
            dtaSyncDradetix.Text = mNegozio.SyncDradetix.ToString
            btnSyncDradetix.Focus()
        Else
            dtaSyncDradetix.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the sell-out date, but for the fidelity card date kept in
    ''' mNegozio.SyncFidelityDradetix.
    ''' </summary>
    Private Sub validaDtaSyncFidelityDradetix()
        Dim resp As Boolean = True
        Dim dtaAppoggio As DateTime
        dtaSyncFCDradetix.ReadOnly = True
        If DateTime.TryParse(dtaSyncFCDradetix.Text, dtaAppoggio) = True And dtaAppoggio <> DateTime.MinValue Then
            If dtaAppoggio > Now Then
                frmMsgBox.MostraMessaggio("Non è possibile inserire una data futura!", frmMsgBox.tipoFinestra.Ok)
            Else
                If frmMsgBox.MostraMessaggio("Confermi la data " & dtaAppoggio.ToString() & "?", frmMsgBox.tipoFinestra.SiNo) = True Then
                    Try
                        ' As with the sell-out date, the model field changes only if the manager
                        ' call returns normally.
                        NGMng.ImpostaDataSyncFidelityDradetix(mNegozio, dtaAppoggio)
                        mNegozio.SyncFidelityDradetix = dtaAppoggio
                        resp = False
                    Catch ex As Exception
                        frmMsgBox.MostraMessaggio("Errore in aggiornamento della data:" & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok)
                    End Try
                Else
                End If
            End If
        Else
            frmMsgBox.MostraMessaggio("Data inserita non corretta.", frmMsgBox.tipoFinestra.Ok)
        End If
        If resp = True Then
            ' A refused, invalid or failed edit puts back the last stored fidelity date and moves
            ' focus to btnSyncFCDradetix.
            dtaSyncFCDradetix.Text = mNegozio.SyncFidelityDradetix.ToString
            btnSyncFCDradetix.Focus()
        Else
            dtaSyncFCDradetix.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Only Enter validates this box; no LostFocus handler calls it. The startup file is exported
    ''' first, and the date is saved only if the export returned True. mNegozio.DataStartUP is
    ''' updated here on success.
    ''' </summary>
    Private Sub validaDtaStartUP()
        Dim resp As Boolean = True
        Dim dtaAppoggio As DateTime
        Dim sincro As Manager.SyncManager
        dtaStartUP.ReadOnly = True

        If DateTime.TryParse(dtaStartUP.Text, dtaAppoggio) = True And dtaAppoggio <> DateTime.MinValue Then
            If dtaAppoggio > Now Then
                frmMsgBox.MostraMessaggio("Non è possibile inserire una data futura!", frmMsgBox.tipoFinestra.Ok)
            Else
                If frmMsgBox.MostraMessaggio("Confermi la data " & dtaAppoggio.ToString() & "?" & vbCrLf & "Con La Conferma verrà generato il documento di startup per il negozio.", frmMsgBox.tipoFinestra.SiNo) = True Then
                    Try
                        Dim lt As List(Of Thread) = Nothing
                        sincro = New Manager.SyncManager(lt)
                        ' The export must succeed before the date is saved. If the export returns
                        ' False, the throw below sends control into the same catch as a save
                        ' failure. The user sees one error message and resp stays True.
                        If ExportStartUPStrategy(dtaAppoggio) = True Then
                            NGMng.ImpostaDataStartUP(mNegozio, dtaAppoggio)
                            mNegozio.DataStartUP = dtaAppoggio
                            resp = False
                        Else
                            Throw New Exception("Errore nell'esportazione dello startup")
                        End If
                    Catch ex As Exception
                        frmMsgBox.MostraMessaggio("Errore in aggiornamento della data:" & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok)
                    End Try
                Else
                End If
            End If
        Else
            frmMsgBox.MostraMessaggio("Data inserita non corretta.", frmMsgBox.tipoFinestra.Ok)
        End If
        If resp = True Then
            ' On any failure the box is restored from mNegozio.DataStartUP, so it never keeps a
            ' date that was not both exported and saved.
            dtaStartUP.Text = mNegozio.DataStartUP.ToString
            dtaStartUP.Focus()
        Else
            dtaStartUP.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the startup XML was saved to the temp folder and then moved into the
    ''' tool folder or uploaded to the first FTP target. Any exception while building or saving the
    ''' file is logged and turns into False.
    ''' </summary>
    Private Function ExportStartUPStrategy(ByVal dtaData As DateTime) As Boolean
        Dim lt As List(Of Thread) = Nothing
        Dim Sync As New Manager.SyncManager(lt)
        Dim nomeFile As String = String.Empty
        Dim esito As Boolean = False
        Dim percorso As String = IO.Path.GetTempPath
        Threading.Thread.Sleep(50)
        Dim gest As New Manager.FilesManager(CFGManager.FilesSrcPath, CFGManager.FTPPath)
        Try
            Dim doc As New Xml.XmlDocument
            ' Sync fills the passed XmlDocument with the startup data for this shop from dtaData
            ' onward.
            Sync.ExportaMicroStrategyStartUP(mNegozio, dtaData, doc)
            ' The name is the configured prefix, the shop ID, an underscore and a yyyyMMdd_HHmmss
            ' stamp. With prefix "S_" and shop 7 it is "S_7_" followed by the 15-character stamp
            ' and ".xml". Two exports in the same second would produce the same name.
            nomeFile = CFGManager.SyncDradetixFTPPrefisso & mNegozio.IDNegozio & "_" & Format(Now, "yyyyMMdd_HHmmss") & ".xml"
            nomeFile = IO.Path.Combine(percorso, nomeFile)
            doc.Save(nomeFile)
            esito = True
        Catch ex As Exception
            esito = False
            ' Both the user log and the system log get the message, plus the inner exception's
            ' message in parentheses when there is one. esito stays False, so the delivery stage
            ' below is skipped.
            fendalia.common.MyLog.UserError("ExportMicro", "Errore nell'esportazione STARTUP MicroStategy per il negozio " & mNegozio.IDNegozio & ": " & ex.Message & If(ex.InnerException Is Nothing, "", " (" & ex.InnerException.Message & ")"), ex)
            fendalia.common.MyLog.SystemError("ExportMicro", "Errore nell'esportazione STARTUP MicroStategy per il negozio " & mNegozio.IDNegozio & ": " & ex.Message & If(ex.InnerException Is Nothing, "", " (" & ex.InnerException.Message & ")"), ex)
        End Try
        If esito = True Then
            Dim listaFile As New List(Of String)
            listaFile.Add(nomeFile)
            ' With delivery by tool, the file is moved out of the temp folder into
            ' SyncDradetixByToolPath under the same file name, and no FTP is used.
            If CFGManager.SyncDradetixByTool = True Then
                esito = True
                For Each singoloFile As String In listaFile
                    Try
                        ' A failed move sets the result to False and stops the loop. The list
                        ' holds a single file, so the loop runs at most once.
                        IO.File.Move(singoloFile, IO.Path.Combine(CFGManager.SyncDradetixByToolPath, IO.Path.GetFileName(singoloFile)))
                    Catch ex As Exception
                        esito = False
                        fendalia.common.MyLog.UserError("ExportMicro", "Impossibile esportare i dati in FTP!")
                        fendalia.common.MyLog.SystemError("ExportMicro", "Impossibile esportare i dati in FTP!")
                        Exit For
                    End Try
                Next
            Else
                ' The upload to the first FTP target decides the result. If it fails, the function
                ' returns False and the second target is not tried.
                If gest.putFTPFiles(listaFile, CFGManager.SyncDradetixFTPFolder, CFGManager.SyncDradetixFTPPath, CFGManager.SyncDradetixFTPUser, CFGManager.SyncDradetixFTPPsw, True) = False Then
                    esito = False
                    fendalia.common.MyLog.UserError("ExportMicro", "Impossibile esportare i dati in FTP!")
                    fendalia.common.MyLog.SystemError("ExportMicro", "Impossibile esportare i dati in FTP!")
                Else
                    esito = True
                    ' The second target is tried only after the first succeeds. Its failure is
                    ' only written to the system log and does not change the True result.
                    If gest.putFTPFiles(listaFile, CFGManager.SyncDradetixFTP_PRIRIMEXFolder, CFGManager.SyncDradetixFTP_PRIRIMEXPath, CFGManager.SyncDradetixFTP_PRIRIMEXUser, CFGManager.SyncDradetixFTP_PRIRIMEXPsw, True) = False Then
                        fendalia.common.MyLog.SystemError("ExportMicro", "Impossibile esportare i dati in FTP  nel Server PRIRIMEX.")
                    End If
                End If
            End If
        End If
        Return esito
    End Function

    ''' <summary>
    ''' Enter commits the sell-out date. The LostFocus handler below commits it when the user leaves
    ''' the box while it is still editable.
    ''' </summary>
    Private Sub dtaSyncDradetix_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtaSyncDradetix.KeyDown
        If e.KeyValue = Keys.Enter Then
            validaDtaSyncDradetix()
        End If
    End Sub


    Private Sub dtaSyncDradetix_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtaSyncDradetix.LostFocus
        If dtaSyncDradetix.ReadOnly = False Then
            validaDtaSyncDradetix()
        End If
    End Sub

    ''' <summary>
    ''' These handlers do the same for the fidelity-card date, routed to
    ''' validaDtaSyncFidelityDradetix.
    ''' </summary>
    Private Sub dtaSyncFCDradetix_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtaSyncFCDradetix.KeyDown
        If e.KeyValue = Keys.Enter Then
            validaDtaSyncFidelityDradetix()
        End If
    End Sub

    Private Sub dtaSyncFCDradetix_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtaSyncFCDradetix.LostFocus
        If dtaSyncFCDradetix.ReadOnly = False Then
            validaDtaSyncFidelityDradetix()
        End If
    End Sub

    ''' <summary>
    ''' Confirmation defaults to No. After Yes the box becomes editable and its text is selected for
    ''' overwriting.
    ''' </summary>
    Private Sub btnSyncDradetix_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSyncDradetix.Click
        If frmMsgBox.MostraMessaggio("Sei sicuro di voler cambiare la data di ultimo invio del Sell-Out?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) = True Then
            dtaSyncDradetix.ReadOnly = False
            dtaSyncDradetix.Focus()
            dtaSyncDradetix.SelectAll()
        End If
    End Sub

    Private Sub btnSyncFCDradetix_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSyncFCDradetix.Click
        If frmMsgBox.MostraMessaggio("Sei sicuro di voler cambiare la data di ultimo invio delle Fidelity Card?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) = True Then
            dtaSyncFCDradetix.ReadOnly = False
            dtaSyncFCDradetix.Focus()
            dtaSyncFCDradetix.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Choosing a replacement shop stamps the current time into txtSostituitoIl. A Nothing or empty
    ''' value clears it, so the stamp follows the current selection.
    ''' </summary>
    Private Sub cmbIdNegozioInSostituzione_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbIdNegozioInSostituzione.ValueChanged
        If Me.cmbIdNegozioInSostituzione.Value IsNot Nothing AndAlso CStr(Me.cmbIdNegozioInSostituzione.Value) <> "" Then
            Me.txtSostituitoIl.Text = Now.ToString
        Else
            Me.txtSostituitoIl.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Both the selection and the stamp are cleared here. The text is blanked explicitly, whatever
    ''' the combo's change event does.
    ''' </summary>
    Private Sub cmdCancellaSostituzione_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancellaSostituzione.Click
        Me.cmbIdNegozioInSostituzione.SelectedIndex = -1
        Me.txtSostituitoIl.Text = ""
    End Sub

    ''' <summary>
    ''' Unlocking the startup box arms validaDtaStartUP. Confirming a date there also generates and
    ''' sends the startup file.
    ''' </summary>
    Private Sub btnStartUP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStartUP.Click
        If frmMsgBox.MostraMessaggio("Sei sicuro di voler cambiare la data di STARTUP del Sell-Out?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) = True Then
            dtaStartUP.ReadOnly = False
            dtaStartUP.Focus()
            dtaStartUP.SelectAll()
        End If
    End Sub

    Private Sub dtaSyncDradetix_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtaSyncDradetix.TextChanged

    End Sub

    ''' <summary>
    ''' Enter is the only trigger for the startup validator, so leaving the box keeps the typed text
    ''' unsaved and the box editable.
    ''' </summary>
    Private Sub dtaStartUP_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtaStartUP.KeyDown
        If e.KeyValue = Keys.Enter Then
            validaDtaStartUP()
        End If
    End Sub


    ''' <summary>
    ''' The reset asks its own Yes/No question, defaulting to No, before touching any stored date.
    ''' </summary>
    Private Sub btnResetSellout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetSellout.Click
        resettaSyncDradetix()
    End Sub
End Class
