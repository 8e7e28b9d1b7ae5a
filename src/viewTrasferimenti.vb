' Declares the designer half of the viewTrasferimenti control, which derives from viewBase: its
' Janus and Windows Forms controls, paired command bar commands, file dialogs, and private state
' fields that hold managers, shops, clients and values. Dispose releases the designer container
' before handing off to the base class. The state fields are only declared here, so each starts at
' its type's default (Nothing, zero or False) until code assigns it.
Imports DorvoRio.Manager
Imports DorvoRio.MessageUtils

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class viewTrasferimenti
    Inherits DorvoRio.viewBase

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose call, where disposing is
        ' True. On the finalizer path disposing is False and the container is left untouched. The
        ' Nothing check covers a control whose designer never created a container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base cleanup runs after the owned components on every call, whether or not a container
        ' existed.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Container that owns the components the designer registers. It is disposed only through the
    ''' Dispose override above.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls' events. Friend makes them reachable
    ''' from anywhere in the same assembly.
    ''' </summary>
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents btnEsci As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnConferma As Janus.Windows.EditControls.UIButton
    Friend WithEvents Esci As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Conferma As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents gridArticoli As Janus.Windows.GridEX.GridEX
    Friend WithEvents ScontoRiga As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ScontoRighe As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents CancellaRigaGrid As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Importo As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ScontoRiga1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ScontoRighe1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents CancellaRiga1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Importo1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents grTestata As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents edNrCapi As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edTotale As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edNegozioMittente As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents comSelezionaCodice As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator4 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents comSelezionaCodice1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents edNote As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents lblNonInStagione As System.Windows.Forms.Label
    Friend WithEvents CambiaStagione As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents CambiaStagione1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator5 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents VisualStyleManager1 As Janus.Windows.Common.VisualStyleManager
    Friend WithEvents lblTotale As System.Windows.Forms.Label
    Friend WithEvents Separator6 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ImportaLista As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ImportaLista1 As Janus.Windows.UI.CommandBars.UICommand
    ''' <summary>
    ''' Barcode lists are opened through this dialog and saved through dlgSalvaFileBarcode, so file
    ''' choice stays in standard Windows Forms dialogs.
    ''' </summary>
    Friend WithEvents dlgApriFileBarcode As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmdReso As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdReso1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents edCFDestinatario As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents DatiClienteDaAna As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents DatiClienteMan As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents edRagSocDestinatario As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents edIDClienteDestinatario As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents cmdDatiCliente As Janus.Windows.UI.CommandBars.UICommandBar
    Friend WithEvents DatiClienteDaAna1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator8 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents DatiClienteMan1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ccDataTrasf As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents EsportaElenco As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents dlgSalvaFileBarcode As System.Windows.Forms.SaveFileDialog
    Friend WithEvents EsportaElenco1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdCercaPerCategoria As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdCercaPerCategoria1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents CommandPerDimensionamento As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents CommandPerDimensionamento1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmbVettore As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents btnConfermaConMail As Janus.Windows.EditControls.UIButton

    ''' <summary>
    ''' A String field starts as Nothing, not as an empty string, until it is assigned.
    ''' </summary>
    Private mCausale As String

    ''' <summary>
    ''' Settings object typed by TrasferimentoManager. Like every reference field here, it is
    ''' Nothing until set.
    ''' </summary>
    Private mImpostazioni As TrasferimentoManager.impostazioniTrasferimento
    Private mScaricaBollaAlCosto As Boolean
    Private mStampaImporto As Boolean
    Private mDDTInRiga As Boolean

    ''' <summary>
    ''' Manager references start as Nothing, so any call through them before assignment throws
    ''' NullReferenceException.
    ''' </summary>
    Private TRMng As DorvoRio.Manager.TrasferimentoManager
    Private CLMng As DorvoRio.Manager.ClientiManager
    Private NGMng As DorvoRio.Manager.NegoziManager

    Private DVMng As DorvoRio.fendalia.common.DesvarManager

    Private GCMng As DorvoRio.Manager.GiacenzeManager

    ''' <summary>
    ''' Sender and destination shop share one Negozio type. Only which field holds a value tells
    ''' them apart.
    ''' </summary>
    Private negozioMittente As DorvoRio.Manager.NegoziManager.Negozio
    Private negozioDestinazione As DorvoRio.Manager.NegoziManager.Negozio
    Private destinatario As DorvoRio.Manager.ClientiManager.Cliente
    ''' <summary>
    ''' Client list starts as Nothing, not empty, so it must be created before Add or enumeration.
    ''' </summary>
    Private lstCL As List(Of DorvoRio.Manager.ClientiManager.Cliente)

    ''' <summary>
    ''' Boolean flag that defaults to False until set.
    ''' </summary>
    Private TrasfDaArchivio As Boolean

    ''' <summary>
    ''' Client-side and server-side identifiers are kept apart. Both default to 0 until assigned.
    ''' </summary>
    Private IDTrasferimentoTClient As Integer
    Private IDTrasferimentoTServer As Integer
    Private SyncCS As String

    Private NumeroTrasferimentoNegozio As Integer
    Private DataTrasferimentoNegozio As Date
    Private AnnoStagione As String
    Private Stagione As String
    Private stagioneCorrente As String

    ''' <summary>
    ''' Amount and piece count default to 0 (Decimal and Integer) until assigned.
    ''' </summary>
    Private mImportoIniziale As Decimal
    Private mCapiIniziali As Integer

    ''' <summary>
    ''' Nullable types let Nothing mean that no value exists. This is distinct from bill number 0 or
    ''' from Date.MinValue, which a plain Date would default to.
    ''' </summary>
    Private NumBolla As Integer?
    Private DataBolla As Date?
    Private StatoBolla As String

    ''' <summary>
    ''' DateTime defaults to DateTime.MinValue until it is set.
    ''' </summary>
    Private TempoFiltroLog As DateTime

    ''' <summary>
    ''' Boolean flag that defaults to False until set.
    ''' </summary>
    Private blnArticolicaricatiAutomaticamenteconRicalcoloFinale As Boolean

    ''' <summary>
    ''' Brand list is Nothing until created. Calling Contains on it before creation throws.
    ''' </summary>
    Private lstMarchiNegozio As List(Of String)

End Class
