' Declares the designer-managed controls, command-bar commands, binding sources and typed dataset
' of a form derived from viewBase, plus private state fields, and frees the designer's component
' container on disposal. All controls are declared WithEvents, so any Handles clause on this class
' attaches to the instance currently stored in the field; assigning a new object to one of these
' fields moves those handlers to it. Dispose frees the container first and then hands off to the
' base class.
Option Strict On

Imports System.Transactions
Imports DorvoRio.Manager.ReportsManager
Imports DorvoRio.Utils

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class viewArchivioScontrini
    Inherits viewBase

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose call (disposing True);
        ' during finalization other managed objects may already be collected, so this branch is
        ' skipped then. The Nothing check covers a form whose container was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both cases and after the container is freed, so viewBase still
        ' releases its own resources; skipping it would leave them unreleased.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents btnEsci As Janus.Windows.EditControls.UIButton
    Friend WithEvents ChiudiGiornata As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents CancellaGiornata As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents CancellaScontrino As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ChiudiGiornata1 As Janus.Windows.UI.CommandBars.UICommand
    ''' <summary>
    ''' Separators are declared with the same UICommand type as the real commands.
    ''' </summary>
    Friend WithEvents Separator1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents CancellaGiornata1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents CancellaScontrino1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents FiltraPerNegozio As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents lblChiuso As System.Windows.Forms.Label
    Friend WithEvents LblAnnulato As System.Windows.Forms.Label
    Friend WithEvents ModificaScontrino As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Esci2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents AnnullaScontrino As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents AnnullaScontrino1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents btnImpostaStampa As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnStampa As Janus.Windows.EditControls.UIButton
    Friend WithEvents GridEXPrintDocument1 As Janus.Windows.GridEX.GridEXPrintDocument
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents Stampa As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ImpostaPagina As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Changing DataSource or DataMember on these BindingSource fields rebinds every control
    ''' attached to them.
    ''' </summary>
    Friend WithEvents ScontriniTBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ScontriniDBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents btnVisualizza As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbDataFine As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents cmbDataIni As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents cmbIDNegozio As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents checkNegozio As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents Visualizza As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents btnCollapse As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnExpand As Janus.Windows.EditControls.UIButton
    Friend WithEvents chkSoloRighe As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents gridArchivio As Janus.Windows.GridEX.GridEX
    Friend WithEvents GridEXExporter1 As Janus.Windows.GridEX.Export.GridEXExporter
    Friend WithEvents btnEsporta As Janus.Windows.EditControls.UIButton
    Friend WithEvents Esporta2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Fattura As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator4 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Fattura1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ScontriniPromoBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents chkEsportaRighe As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents StampaScontrino As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator5 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents StampaScontrino1 As Janus.Windows.UI.CommandBars.UICommand
    ''' <summary>
    ''' One typed DataSet1 instance per form; any binding source pointed at it sees the same tables,
    ''' so clearing or refilling it affects every bound control.
    ''' </summary>
    Friend WithEvents DataSet1 As DorvoRio.DataSet1
    Friend WithEvents ViewResi As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator6 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ViewResi1 As Janus.Windows.UI.CommandBars.UICommand

#Region "Declarations"
    ''' <summary>
    ''' Holds Nothing until assigned, so any call through it needs an assignment first.
    ''' </summary>
    Private SCMng As Manager.ScontrinoManager
    ''' <summary>
    ''' Starts as Nothing, not as an empty list, until created.
    ''' </summary>
    Private lstGroup As List(Of String)
    ''' <summary>
    ''' These Integer counters start at 0 for each new form instance.
    ''' </summary>
    Private NrScontriniTotali As Integer
    Private NrScontriniFiscali As Integer
    Private nrScontriniClient As Integer
    ''' <summary>
    ''' Starts False until set.
    ''' </summary>
    Private singoloNegozio As Boolean

    ''' <summary>
    ''' Unassigned Date fields hold Date.MinValue rather than Nothing.
    ''' </summary>
    Private mDataIni As Date
    Private mDataFine As Date
    ''' <summary>
    ''' Starts as Nothing, which is distinct from an empty string in comparisons such as
    ''' String.IsNullOrEmpty versus = "".
    ''' </summary>
    Private mIDNegozio As String

    ''' <summary>
    ''' Starts as Nothing until a list of Manager.NegoziManager.Negozio is assigned.
    ''' </summary>
    Private lstNG As List(Of Manager.NegoziManager.Negozio)

#End Region
End Class
