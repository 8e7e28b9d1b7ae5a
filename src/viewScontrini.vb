Imports DorvoRio.Manager.ScontrinoManager.Scontrino
Imports DorvoRio.General.Utility
Imports DorvoRio.Manager.GiacenzeManager
Imports DorvoRio.Manager.NegoziManager
Imports System.Data.Common
Imports DorvoRio.Manager.ScontrinoManager.Scontrino.RigaScontrino
Imports DorvoRio.Manager.OperatoriManager
Imports DorvoRio.Manager.NegoziManager.Negozio.Configurazione.EtichetteManager
Imports DorvoRio.Manager.ScontrinoManager
Imports DorvoRio.Manager.ScontrinoGenerico
Imports DorvoRio.Manager.CartaFedeltaManager
Imports DorvoRio.Manager.PromozioniManager.Promozione
Imports DorvoRio.General.Types
Imports DorvoRio.Manager.ArticoliManager.Articolo.BarcodeManager
Imports DorvoRio.Manager.FattureManager.Fattura.RigaFattura
Imports Janus.Windows.GridEX
Imports DorvoRio.Manager.MaterialiManager
Imports System.Threading
Imports DorvoRio.Manager.ScontrinoManager.Scontrino.RigaScontrino.Taglie
Imports DorvoRio.Manager.ScontrinoManager.Scontrino.RigaScontrino.Kit
Imports DorvoRio.Manager.ArticoliManager.Articolo
Imports DorvoRio.Manager.ArticoliManager.Articolo.Taglia
Imports DorvoRio.ActiveViews.OpzioniManager.OpzioniAppManager.OpzioneAppManager
Imports DorvoRio.Manager
Imports DorvoRio.General.Utility.PrintManager.Stampa
Imports DorvoRio.Utility.DataAccess
Imports DorvoRio.Utility.AdditionalClasses
Imports DorvoRio.Pictures
Imports DorvoRio.Tastiere
Imports Janus.Windows.GridEX.EditControls
Imports Janus.Windows.EditControls
Imports DorvoRio.Manager.LogManager
Imports DorvoRio.Manager.CaricatoreManager
Imports DorvoRio.OpzioniAppCS
Imports DorvoRio.Manager.ImportatoreManager

Partial Public Class viewScontrini

    Inherits viewBase

    ''' <summary>
    ''' Only the components added to this container are disposed through it in Dispose.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets any handler in this class that names a field in a Handles clause
    ''' follow whatever object the field holds. Assigning a new instance moves those handlers to it,
    ''' and assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents Separator7 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents CommandPerAltezza As Janus.Windows.UI.CommandBars.UICommand
    ''' <summary>
    ''' A System.Windows.Forms.Timer raises Tick on the UI thread, so its handler can touch the
    ''' form's controls directly. It ticks only while Enabled is True and the message loop is
    ''' running.
    ''' </summary>
    Friend WithEvents tmrImpostaVideoDefault As System.Windows.Forms.Timer
    Friend WithEvents cmdCambiaOperatore As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator13 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdCambiaOperatore1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents lblNonInStagione As System.Windows.Forms.Label
    Friend WithEvents grpStatistiche As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnAggiornaStatistiche As Janus.Windows.EditControls.UIButton
    ''' <summary>
    ''' All five statistic fields share one control type, and their declaration order has no effect
    ''' on where each appears on screen.
    ''' </summary>
    Friend WithEvents Statistica1 As DorvoRio.ctrStatisticaScontrino
    Friend WithEvents Statistica3 As DorvoRio.ctrStatisticaScontrino
    Friend WithEvents Statistica4 As DorvoRio.ctrStatisticaScontrino
    Friend WithEvents Statistica5 As DorvoRio.ctrStatisticaScontrino
    Friend WithEvents Statistica2 As DorvoRio.ctrStatisticaScontrino
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents cmdApplicaPromo As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdStornaPromo As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator14 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdApplicaPromo1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdStornaPromo1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator15 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Salva As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdAperturaCassetto As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdChiusuraFiscale As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdUltimoScontrino As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdStampaGiornata As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdFinanziarioGenerale As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents imgMenu As System.Windows.Forms.ImageList
    Friend WithEvents cmdViewCassa As Janus.Windows.UI.CommandBars.UICommandBar
    Friend WithEvents cmdAperturaCassetto1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator17 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdChiusuraFiscale1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator18 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdUltimoScontrino1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator19 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdStampaGiornata1 As Janus.Windows.UI.CommandBars.UICommand
    ''' <summary>
    ''' NumericEditBox is the Janus numeric editor; the form reads the number typed into it from its
    ''' Value property rather than from its text.
    ''' </summary>
    Friend WithEvents edPrzCapi As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents Separator20 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdGenerale As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents DatiReso As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents DatiReso1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator21 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Omaggio As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Omaggio1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents pnlTouch As Janus.Windows.UI.Dock.UIPanelGroup
    Friend WithEvents pnlCategorie As Janus.Windows.UI.Dock.UIPanelGroup
    Friend WithEvents pnlArticoli As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents pnlArticoliContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    ''' <summary>
    ''' A FlowLayoutPanel places its child controls in the order they are added, wrapping or
    ''' scrolling according to its FlowDirection, WrapContents and AutoScroll settings. Touch
    ''' buttons added later therefore appear after earlier ones.
    ''' </summary>
    Friend WithEvents grigliaTouchArticoli As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents vsBottoni As Janus.Windows.Common.VisualStyleManager
    Friend WithEvents cmdApriTouch As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdApriTouch1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents chkParziale As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents txtDescrizioneAggiuntiva As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents StampaComanda As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator11 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents StampaComanda1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ApriVistaTavoli As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ApriVistaTavoli1 As Janus.Windows.UI.CommandBars.UICommand

    ''' <summary>
    ''' Both width lists are Nothing until created, so code that reads a column width from either
    ''' must create and fill it first. An index past Count throws ArgumentOutOfRangeException.
    ''' </summary>
    Private ListLarghezzaColonneStandard As Generic.List(Of Integer)
    Private ListLarghezzaColonneTouch As Generic.List(Of Integer)
    ''' <summary>
    ''' This list starts as Nothing like the other reference fields, so adding a code to it before
    ''' it is created throws NullReferenceException.
    ''' </summary>
    Private elencoNuoviArticoliComanda As Generic.List(Of String)
    ''' <summary>
    ''' The manager fields and the shop object start as Nothing and must be assigned before any
    ''' member is called on them.
    ''' </summary>
    Private NGMng As Manager.NegoziManager
    Private GCMng As Manager.GiacenzeManager
    Private SCMng As Manager.ScontrinoManager
    Private appNegozio As DorvoRio.Manager.NegoziManager.Negozio
    ''' <summary>
    ''' The promotion list is a Generic.List, so it keeps items in insertion order and accepts
    ''' duplicates.
    ''' </summary>
    Private Promo As Generic.List(Of Manager.ScontrinoManager.Scontrino.PromoScontrinoManager.PromoScontrino)
    ''' <summary>
    ''' Boolean flags on this form start as False until code sets them.
    ''' </summary>
    Private CaricoDaArchivio As Boolean
    Private CaricoNuovoScontrino As Boolean
    Private lstTipoVendita As Generic.List(Of fendalia.common.DesvarManager.DesVar)
    Private lstMarchiNegozio As Generic.List(Of String)
    ''' <summary>
    ''' An Integer field starts at 0 until code assigns it.
    ''' </summary>
    Private ArticoloNonRiconosciuto As Integer
    ''' <summary>
    ''' The String fields here start as Nothing, not as an empty string, so a Length call or an
    ''' instance method on them fails until a value is stored.
    ''' </summary>
    Private CodiceArticoloNonRiconosciuto As String
    Private IDUltimoArticolo As String
    Private UltimoArticolo As String
    ''' <summary>
    ''' A Date field starts at Date.MinValue, the earliest value the type holds. Any time compared
    ''' with it before assignment is therefore later.
    ''' </summary>
    Private TempoFiltroLog As Date

#Region "Resi e Omaggi"
    ''' <summary>
    ''' Both dialog fields start as Nothing, so code must check for Nothing or create the dialog
    ''' before reading it after it closes.
    ''' </summary>
    Private frmSelezionaDati As SelectDialog
    Private frmSelezionaResi As frmResoSC
#End Region

    ''' <summary>
    ''' DbCommand is the provider-independent base class in System.Data.Common, so these fields can
    ''' hold a command from any ADO.NET provider. Each is Nothing until created, and a command needs
    ''' a Connection before it can execute.
    ''' </summary>
    Private cmdSelezionaBarcode As DbCommand
    Private cmdSelezioneArticolo As DbCommand
    Private cmdSelezioneArticoloTaglia As DbCommand
    Private cmdSelezioneArticoloTagliaColore As DbCommand
    Private cmdSelezioneArticoloTagliaColoreStagione As DbCommand
    Private cmdCercaInBarcode As DbCommand
    Private cmdCercaInArticoli As DbCommand
    ''' <summary>
    ''' Like the other Boolean fields, this flag is False until set, so code that tests it before
    ''' any assignment takes the False branch.
    ''' </summary>
    Private blnAggiornaLavistaPerArticolo As Boolean
#Region "Variabili globali di uscita per Vista rapida dello scontrino"
    ''' <summary>
    ''' These three fields start empty: the date at Date.MinValue and both strings at Nothing. Code
    ''' that reads them must first check that they have been filled.
    ''' </summary>
    Private dataScReso As Date
    Private matricolaScReso As String
    Private negozioScReso As String
#End Region
    ''' <summary>
    ''' This list is Nothing until it is created, so code that reads it must create it first or
    ''' check for Nothing.
    ''' </summary>
    Private listRigheSelezionate As List(Of Integer)
    ''' <summary>A tap on the touch screen's grid, which the selection that follows toggles.</summary>
    Private blnToccoRiga As Boolean
    ''' <summary>
    ''' Point is a structure, so mPosizione is never Nothing; before assignment it holds X = 0 and Y
    ''' = 0.
    ''' </summary>
    Private mPosizione As Point
    Private mTipoconto As String
    ''' <summary>
    ''' The Integer starts at 0, so an unset value cannot be told apart from a real 0 by its value
    ''' alone.
    ''' </summary>
    Private mNumeroTabScontrino As Integer
    ''' <summary>
    ''' This String is Nothing until assigned, so calling Split or Contains on it before then throws
    ''' NullReferenceException.
    ''' </summary>
    Private strElencoColonneVisibili As String
    ''' <summary>
    ''' Like the other Boolean fields, this flag reads False until code sets it.
    ''' </summary>
    Private boolTouchVisibile As Boolean

    ''' <summary>
    ''' The debugger steps over this method by default, so a breakpoint inside it is needed to stop
    ''' here while debugging.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from the finalizer, where other managed objects
        ' may already be finalized, so the container is disposed only on an explicit Dispose. The
        ' Nothing check covers a form whose container was never created.
        If disposing AndAlso components IsNot Nothing Then
            ' Disposing the container disposes each component it holds, so none of those
            ' components may be used after this line.
            components.Dispose()
        End If
        ' The base class is always disposed, in both the explicit and the finalizer path, and only
        ' after this class has released its own container.
        MyBase.Dispose(disposing)
    End Sub

End Class
