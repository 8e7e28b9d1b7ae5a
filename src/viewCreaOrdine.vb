' Declares the designer-generated half of an order-creation form built on viewBase. It holds Janus
' grids for documents and rows, edit boxes, combos and date controls for header data, command-bar
' commands and buttons, and two BindingSources. Designer components owned by the components
' container are released when the form is disposed with disposing True. Alongside the controls it
' keeps per-form state: a DocumentiDataContext, a selected identifier, the last article and a list
' of Articolo objects, Boolean flags, length and character settings, default year and season
' strings, and two DbCommand objects, each paired with a Boolean array. None of these fields has
' an initializer, so until assigned they hold Nothing, zero or False.
Option Explicit On
Imports NegoziDataLayer
Imports DorvoRio.EasyNetQ.Management.Client.Model
Imports Janus.Windows.EditControls
Imports DorvoRio.DocumentiManager

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class viewCreaOrdine
    Inherits viewBase

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from the finalizer, where other managed objects
        ' must not be touched, so the container is skipped. components stays Nothing if the
        ' designer created no container-owned components, which is why it is checked before use.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Dispose runs in every case, so viewBase and Control cleanup happens whether or
        ' not the container existed.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind event handlers to these fields. Assigning a new
    ''' instance to a field moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents gridRighe As Janus.Windows.GridEX.GridEX
    Friend WithEvents btnEsci As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents NumeroDocumentoEditBox As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents NumeroViaggioEditBox As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents cmbIDNegozio As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents cmbFornitore As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents TipoDocumentoEditBox As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents cmdSalva As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdNuovo As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdEsci As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdNuovo1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents DOCTBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DOCDBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DataDocumentoCalendarCombo As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents gbDatiPL As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents gbSelezionaPL As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents gridDocumenti As Janus.Windows.GridEX.GridEX
    Friend WithEvents cmdDefinizioni As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdDefinizioni1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdCancella As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdCancellaRiga As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdCancella1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdCancellaRiga1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents btnImportaOrdine As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnEsportaTxt As Janus.Windows.EditControls.UIButton
    Friend WithEvents edAnnoStagione As Janus.Windows.GridEX.EditControls.IntegerUpDown
    Friend WithEvents cmbStagione As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmdCreaFilePL As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdImportaOrdine As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents chkCompletate As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdTaglieColori As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdTaglieColori1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents dlgSalvaFileBarcode As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cmdStampaBarcode As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator4 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdStampaBarcode1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdImportaLista As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator5 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdImportaLista1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents lblViaggio As System.Windows.Forms.Label
    Friend WithEvents gbArticoloDefault As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents cmbStagioneArticolo As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents edAnnoArticolo As Janus.Windows.GridEX.EditControls.IntegerUpDown
    Friend WithEvents chkForzaStagioneArticoli As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkForzaArticoliEsistenti As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents edQtaDefault As Janus.Windows.GridEX.EditControls.IntegerUpDown
    Friend WithEvents cmdDuplicaOrdine As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator7 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator6 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdDuplicaOrdine1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator8 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdImportaListaConAnagrafica As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdImportaListaConAnagrafica1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents btnAdattaLarghezza As Janus.Windows.EditControls.UIButton
    Friend WithEvents txtTotPrz As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTotQta As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents txtScontoOutlet As Janus.Windows.GridEX.EditControls.IntegerUpDown
    Friend WithEvents lblSconto As System.Windows.Forms.Label

    ''' <summary>
    ''' Private and without an initializer, so it is Nothing until assigned and only this class can
    ''' reach it.
    ''' </summary>
    Private ctx As DocumentiDataContext
    Private IDTSel As Integer

    ''' <summary>
    ''' Starts as Nothing, so any code reading the last article must allow for no article having
    ''' been set yet.
    ''' </summary>
    Dim ultimoArticolo As Articolo
    ''' <summary>
    ''' The list is not created here. Adding to it before a New List(Of Articolo) is assigned raises
    ''' a NullReferenceException.
    ''' </summary>
    Dim lstArticoli As List(Of Articolo)
    Dim validaDati As Boolean

    Dim cancellaDati As Boolean
    ' True while the new row is the one prepared from the last article (gridRighe_SelectionChanged), until it is added
    Dim rigaPreparata As Boolean

    ''' <summary>
    ''' A Const is fixed when compiled and cannot be changed at run time, so every comparison
    ''' against it uses the same literal.
    ''' </summary>
    Private Const ART_NON_ESISTENTE As String = "NN_ESISTE"

    ''' <summary>
    ''' These Integer fields start at zero. Any length taken from them stays zero until they are
    ''' explicitly set.
    ''' </summary>
    Dim startKey As Integer
    Dim lenViaggio As Integer
    Dim lenDDT As Integer
    ''' <summary>
    ''' The array is Nothing until assigned, so a scan over it needs a Nothing check or a prior
    ''' assignment.
    ''' </summary>
    Dim charNonOK As Char()
    Dim defaultAnno As String
    Dim defaultStagione As String

    ''' <summary>
    ''' Each command is declared together with a Boolean array. Nothing in the declarations ties the
    ''' array length to the command's result columns, so both must be assigned consistently.
    ''' </summary>
    Dim cmdSelezioneArticoloTaglia As System.Data.Common.DbCommand
    Dim VisibleColsArticoloTaglia As Boolean()

    ''' <summary>
    ''' A second command/visibility pair, kept separate from the first so each query keeps its own
    ''' column flags.
    ''' </summary>
    Dim cmdSelezioneArticoloTagliaColore As System.Data.Common.DbCommand
    Dim VisibleColsArticoloTagliaColore As Boolean()

End Class
