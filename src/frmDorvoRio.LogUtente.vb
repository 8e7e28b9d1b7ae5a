' Manages the main form's user-log grid and several form-wide events. ControllaLogUtente marks log
' rows as checked in the LogUtente table and then rebinds the grid from CaricaLog. The key handler
' calls it with F11 for the selected rows or F12 for every row up to the last visible one, but
' only while the messages panel has focus. AddConditionalFormatting colours log rows by level and
' sets a filter on the Chiamante column of both log grids. The remaining handlers guard closing
' when data is unsaved, refresh the clock and memory indicator on each timer tick, require the
' Italian culture and block ribbon tab changes while the ribbon is disabled.
Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls
Imports Janus.Windows.CalendarCombo
Imports Janus.Data
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks.Printing
Imports System.ServiceProcess
Imports System.ServiceModel
Imports DorvoRio.NCHiddenWindows
Imports DorvoRio.NCAccessoryHandlers
Imports DorvoRio.NCAnagraficaClienti
Imports DorvoRio.NCAnagraficaFornitori
Imports DorvoRio.NCAnagraficaProdotti
Imports DorvoRio.NCELAMI
Imports DorvoRio.NCElettronica
Imports DorvoRio.NCGruppoDB.NCGBLocali
Imports DorvoRio.NCGruppoDB.NCGBServer
Imports DorvoRio.NCGruppoDB.NCGBServer.FuncEx
Imports DorvoRio.NCGruppoDB.NCGBCliente
Imports DorvoRio.NCGruppoDB
Imports DorvoRio.NCGruppoDB.FuncEx
Imports DorvoRio.NCGruppoDB.DataAccessGB
Imports DorvoRio.NCAccessoryHandlers.IconManager
Imports DorvoRio.NCAccessoryHandlers.MessagePanelManager
Imports DorvoRio.NCAccessoryHandlers.TableManager
Imports DorvoRio.NCAccessoryHandlers.TableManager.TableProperty
Imports DorvoRio.NCAccessoryHandlers.TableManager.reportTables.reportTablesGroups
Imports DorvoRio.NCAccessoryHandlers.TableManager.reportTables
Imports DorvoRio.NCAccessoryHandlers.UserManager
Imports DorvoRio.NCSchedulerMV
Imports System.Data.SqlClient
Imports DorvoRio.fendalia.AutoChiudiAddetto.AutoChiudiAddetto
Imports System.Threading.Thread
Imports DorvoRio.fendalia
Imports DorvoRio.fendalia.common.SQLDatabase
Imports DorvoRio.fendalia.common
Imports DorvoRio.fendalia.common.Constants.Table
Imports DorvoRio.CustomMessageSC

Partial Public Class frmDorvoRio
	Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region

#Region "Log utente"
	''' <summary>
	''' With SoloSelezione True only selected rows are marked; with False every row from the first
	''' to the last visible one is marked.
	''' </summary>
	Public Sub ControllaLogUtente(Optional ByVal SoloSelezione As Boolean = True)
		Try
			' An empty grid exits before the confirmation prompt, so the user is never asked about
			' nothing.
			If GridEXLog.GetDataRows.Length <= 0 Then Exit Sub
			' Rows are updated only when the prompt returns True; any other answer leaves the
			' table untouched.
			If frmMsgBox.MostraMessaggio("Sei veramente sicuro di voler cancellare i messaggi visualizzati?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) = True Then

				' The command and its single @ID parameter are built once and reused for each row,
				' with only the value reassigned.
				Dim cmd = MyCastDB.NuovoCommand("UPDATE LogUtente SET LogUtente.Controllato = 1 WHERE LogUtente.Id=@ID")
				cmd.Parameters.Add(MyCastDB.NuovoParametro("@ID", MyCastDB.tipiDati.Intero, 50))

				Using con = getNewOpenConnection()
					cmd.Connection = con
					If SoloSelezione = True Then

						' Only rows whose Selected flag is set are updated, one statement per row.
						For Each row In GridEXLog.GetDataRows()
							If row.Selected = True Then
								cmd.Parameters("@ID").Value = CInt(row.Cells("ID").Value)
								cmd.ExecuteScalar()
							End If
						Next

					Else
						For i = GridEXLog.FirstRow To GridEXLog.LastVisibleRow(False)
							' Setting Row moves the grid's current row, which is what GetRow reads
							' on the next line.
							GridEXLog.Row = i
							cmd.Parameters("@ID").Value = CInt(GridEXLog.GetRow.Cells("ID").Value)
							cmd.ExecuteScalar()
						Next
					End If
					' The grid is rebound while the connection is still open, so the display
					' reflects the rows just marked.
					GridEXLog.DataSource = CaricaLog()
					GridEXLog.Refresh()
				End Using

			End If
		Catch ex As Exception
			' No transaction is shown, so rows updated before a failure stay marked; the error is
			' logged and the user is told.
			MyLog.SystemError("frmDorvoRio", "Errore in ControllaLogUtente", ex)
			frmMsgBox.MostraMessaggio("Controllo segnalazioni di log non riuscito.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
		End Try

	End Sub

	Public Sub AddConditionalFormatting(ByVal GridEX As GridEX)
		' Rows whose Livello is exactly "INFO" get a yellow background, and rows with "ERROR" get
		' a red one.
		Dim gef As New GridEXFormatCondition(GridEXLog.RootTable.Columns("Livello"), ConditionOperator.Equal, "INFO")
		gef.FormatStyle.BackColor = Color.Yellow
		GridEXLog.RootTable.FormatConditions.Add(gef)
		gef = New GridEXFormatCondition(GridEXLog.RootTable.Columns("Livello"), ConditionOperator.Equal, "ERROR")
		gef.FormatStyle.BackColor = Color.Red
		GridEXLog.RootTable.FormatConditions.Add(gef)
		' Both log grids get a filter on Chiamante compared with Manager.CFGManager.IDProcesso.
		Dim gefc As New GridEXFilterCondition(GridEXLog.RootTable.Columns("Chiamante"), CType(10, ConditionOperator), Manager.CFGManager.IDProcesso)
		GridEXLog.RootTable.FilterCondition = gefc
		gefc = New GridEXFilterCondition(GridEXSystemLog.RootTable.Columns("Chiamante"), CType(10, ConditionOperator), Manager.CFGManager.IDProcesso)
		GridEXSystemLog.RootTable.FilterCondition = gefc
	End Sub

#End Region

	Private Sub frmDorvoRio_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		Try
			' The unsaved-data prompt and the timing dump apply only to a current, authorised
			' user.
			If UtenteCorrente IsNot Nothing AndAlso UtenteCorrente.Autorizzato = True Then
				If DatiModificati = True Then
					' A No reply cancels the close and keeps the form open.
					If frmMsgBox.MostraMessaggio("SEI SICURO DI VOLER USCIRE SENZA SALVARE I DATI MODIFICATI?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) = False Then
						e.Cancel = True
					End If
				End If
				' This runs even when the close has just been cancelled.
				If Manager.CFGManager.TempiEsecuzione = True Then tm.toFile()
			End If
		Catch ex As Exception
		End Try
	End Sub

	Private Sub frmDorvoRio_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		If e.Control And e.Shift And e.Alt And e.KeyCode = Keys.I Then
			frmImpostazioniServer.ShowDialog()
		Else
			Select Case e.KeyCode
				Case Keys.F11
					If uiMessaggiPanel.ContainsFocus Then ControllaLogUtente(True)
				Case Keys.F12
					If uiMessaggiPanel.ContainsFocus Then ControllaLogUtente(False)
				Case Keys.F2
					' The view is recognised by its Name before the cast. Other views, or none shown, ignore F2.
					If frmDorvoRio.objCurrentViewShow Is Nothing OrElse frmDorvoRio.objCurrentViewShow.myView Is Nothing Then Exit Select
					If frmDorvoRio.objCurrentViewShow.myView.Name = "viewScontrini" Then
						DirectCast(frmDorvoRio.objCurrentViewShow.myView, viewScontrini).ApplicaScontoSuRiga()
					ElseIf frmDorvoRio.objCurrentViewShow.myView.Name = "viewTrasferimenti" Then
						DirectCast(frmDorvoRio.objCurrentViewShow.myView, viewTrasferimenti).ApplicaScontoSuRiga()
					End If
			End Select

		End If
	End Sub

	Private Sub settaImpostazioniPaese()
		'Ipostazione Paese del sistema
		If Application.CurrentCulture.Name <> "it-IT" Then
			frmMsgBox.MostraMessaggio("La lingua di sistema deve essere it-IT (Italiano)" & vbCrLf & "Modificarla e rieseguire il programma." & vbCrLf & "Grazie!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
			Me.Close()
		End If
	End Sub

	Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
		Try
			CCCData.Text = Format(Now, "dd/MM/yyyy HH:mm")
			If ValutoStatoMemoria = True Then
				PBMemoria.Minimum = 0
				PBMemoria.Maximum = 100
				' Working set as a percentage of physical memory, for example 512 MB of 8192 MB
				' gives 6.25, which CInt rounds to 6.
				PBMemoria.Value = CInt((System.Diagnostics.Process.GetCurrentProcess().WorkingSet64 * 100) / My.Computer.Info.TotalPhysicalMemory)
				PBMemoria.Refresh()
				' Each byte count is divided by 1024 twice to give megabytes, so 536870912 bytes
				' shows as 512 MB.
				CCCMemoria.SuperTipSettings.Text = "M.F. Allocata: " & CInt(System.Diagnostics.Process.GetCurrentProcess().WorkingSet64 / 1024 / 1024) & " MB." & vbCrLf & _
				 "M.F. Allocabile: " & CInt(My.Computer.Info.AvailablePhysicalMemory / 1024 / 1024) & " MB." & vbCrLf & _
				 "M.F. Totale  : " & CInt(My.Computer.Info.TotalPhysicalMemory / 1024 / 1024) & " MB."
			End If
		Catch ex As Exception
			' A failure shows a message box on that tick, and every later tick that fails shows
			' another.
			MsgBox(ex.Message)
		End Try
	End Sub


	Private Sub Ribbon1_ChangingSelectedTab(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.TabCancelEventArgs) Handles Ribbon1.ChangingSelectedTab
		' While the ribbon is disabled, any attempt to change tabs is cancelled.
		e.Cancel = Not Ribbon1.Enabled
	End Sub
End Class
