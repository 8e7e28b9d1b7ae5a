' Designer-generated half of the viewInventario form, which inherits viewBase. It declares the
' events that report loading progress and completion, and the fields for the splash form, the
' inventory number and the DesVar lists. It also declares the Janus command-bar commands and
' expand/collapse buttons. Dispose releases the designer's component container before handing off
' to the base class.
Imports Janus.Windows.GridEX
Imports System.ComponentModel
Imports System.Transactions
Imports DorvoRio.fendalia.common.DesvarManager
Imports System.Data.SqlClient
Imports System.Management

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class viewInventario
  Inherits viewBase

  ''' <summary>
  ''' Raised with an Avanzamento value against a Totale, so listeners can show partial progress
  ''' while data loads.
  ''' </summary>
  Public Event CaricamentoInCorso As CaricamentoInCorsoEventHandler
  ''' <summary>
  ''' Takes no arguments and only signals that loading has ended.
  ''' </summary>
  Public Event CaricamentoCompletato As CaricamentoCompletatoEventHandler
  Public Delegate Sub CaricamentoInCorsoEventHandler(ByVal Avanzamento As Integer, ByVal Totale As Integer)
  Public Delegate Sub CaricamentoCompletatoEventHandler()

  Public spl As frmSplashWait

  Private eseguiControllo As Boolean

  Dim NumeroInventario As Integer

  ''' <summary>
  ''' Each list holds DesVar items, the type imported from the DesvarManager namespace.
  ''' </summary>
  Dim lstDescTaglie As List(Of DesVar)
  Dim lstDescColore As List(Of DesVar)
  Dim lstDescStagioni As List(Of DesVar)

#Region "FINE Codice Progettista"

  'Form esegue override del metodo Dispose per pulire l'elenco dei componenti.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    ' components stays Nothing when the designer created no container, so the check avoids calling
    ' Dispose on Nothing.
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    ' Runs whether or not disposing is True, so viewBase always releases its own resources.
    MyBase.Dispose(disposing)
  End Sub

  'Richiesto da Progettazione Windows Form
  Private components As System.ComponentModel.IContainer

  ''' <summary>
  ''' WithEvents lets Handles clauses attach to these commands' events.
  ''' </summary>
  Friend WithEvents cmdGestioneDati As Janus.Windows.UI.CommandBars.UICommandBar
  Friend WithEvents cmdElStagione As Janus.Windows.UI.CommandBars.UICommand
  Friend WithEvents cmdMantieniSoloStagione As Janus.Windows.UI.CommandBars.UICommand
  ''' <summary>
  ''' The numbered Separator commands only split groups of commands on the bar.
  ''' </summary>
  Friend WithEvents Separator13 As Janus.Windows.UI.CommandBars.UICommand
  Friend WithEvents cmdELContinuativi1 As Janus.Windows.UI.CommandBars.UICommand
  Friend WithEvents Separator14 As Janus.Windows.UI.CommandBars.UICommand
  Friend WithEvents cmdELNONContinuativi1 As Janus.Windows.UI.CommandBars.UICommand
  Friend WithEvents Separator15 As Janus.Windows.UI.CommandBars.UICommand
  Friend WithEvents cmdElStagione1 As Janus.Windows.UI.CommandBars.UICommand
  Friend WithEvents Separator16 As Janus.Windows.UI.CommandBars.UICommand
  Friend WithEvents cmdMantieniSoloStagione1 As Janus.Windows.UI.CommandBars.UICommand
  Friend WithEvents btnExpand As Janus.Windows.EditControls.UIButton
  Friend WithEvents btnCollapse As Janus.Windows.EditControls.UIButton
  Friend WithEvents Separator5 As Janus.Windows.UI.CommandBars.UICommand
  Friend WithEvents cmdSoloArticoliConNegativi1 As Janus.Windows.UI.CommandBars.UICommand
  Friend WithEvents Separator6 As Janus.Windows.UI.CommandBars.UICommand
  Friend WithEvents cmdArticoliNegativi1 As Janus.Windows.UI.CommandBars.UICommand
  Friend WithEvents cmdSoloArticoliConNegativi As Janus.Windows.UI.CommandBars.UICommand
  Friend WithEvents cmdArticoliNegativi As Janus.Windows.UI.CommandBars.UICommand
#End Region

End Class
