' Declares the state that a Windows Forms window keeps between events. The window's ribbon
' commands, timer, image list and numbered dock panels are declared WithEvents so that event
' handlers can bind to them. Twenty-one instance view slots and one Shared view hold CurrentView
' objects. Public fields record the selected movement, receipt, invoice and transfer, along with
' text filters by store. Database commands for article and barcode searches, a Shared serial port
' and a selection dialog are also kept here. None of these fields has an initializer, so every
' reference starts as Nothing and must be assigned before use.
Imports DorvoRio.fendalia.common
Imports System.Configuration.ConfigurationSettings
Imports Janus.Windows.GridEX
Imports DorvoRio.Manager.NegoziManager
Imports DorvoRio.Manager.PrivilegeManager
Imports DorvoRio.Manager.RapportoManager
Imports System.Threading

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDorvoRio

    Inherits System.Windows.Forms.Form

#Region " Codice generato da Progettazione Windows Form "

#Region " Codice generato da Progettazione Windows Form "

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these commands are declared WithEvents, Handles clauses can bind to them. Assigning
    ''' a new object to one of these fields detaches its handlers from the old command and attaches
    ''' them to the new one.
    ''' </summary>
    Friend WithEvents rptPiuVendutoNegozi As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rptVendutoComparativa As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents DefinizioniTR As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents ScontaPL As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents btnAbilitaSconti As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents giacenzaWEB As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents CCCTask As Janus.Windows.Ribbon.ContainerControlCommand
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can update controls
    ''' without marshalling. A long handler blocks the window while it runs.
    ''' </summary>
    Friend WithEvents tmrTask As System.Windows.Forms.Timer
    Friend WithEvents Fidelity As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents btnRegistraSw As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents CreaORD As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents Listini As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents PromoArticoli As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rptStampaAnagrafiche As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents rptFiguriniArticoli As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rptStatisticaArticolo As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents btnCaricaScontriniCsv As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents btnPreferenzeOrdini As Janus.Windows.Ribbon.ButtonCommand

    Friend WithEvents btnPreferenzePL As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents btnAbilitamodalitaRT As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents btnStampaAnalisi As Janus.Windows.Ribbon.ButtonCommand
    ''' <summary>
    ''' Each numbered UIPanel is declared together with its UIPanelInnerContainer. When a panel is
    ''' added or removed, both fields of the pair have to change together.
    ''' </summary>
    Friend WithEvents uiVista6Panel As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiVista6PanelContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uiVista7Panel As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiVista7PanelContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uiVista8Panel As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiVista8PanelContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents cmdScortaMinima As Janus.Windows.Ribbon.ButtonCommand
    ''' <summary>
    ''' Panel 20 is declared between panels 8 and 9. Declaration order has no effect on the fields,
    ''' so a number cannot be inferred from a field's position.
    ''' </summary>
    Friend WithEvents uiVista20Panel As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiVista20PanelContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uiVista9Panel As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiVista9PanelContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uiVista10Panel As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiVista10PanelContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uiVista11Panel As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiVista11PanelContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uiVista12Panel As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiVista12PanelContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uiVista13Panel As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiVista13PanelContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uiVista14Panel As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiVista14PanelContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uiVista15Panel As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiVista15PanelContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uiVista16Panel As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiVista16PanelContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uiVista17Panel As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiVista17PanelContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uiVista18Panel As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiVista18PanelContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uiVista19Panel As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiVista19PanelContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
#End Region
#End Region

#Region "Dichiarazioni"

    'Gestione della coda dei thread (per thread senza progress bar)
    Public lstofThread As List(Of Thread)
    'Oggetto per la gestione del timer 
    'Gestione del processo di autorun 
    'Gestione stato memoria
    Private ValutoStatoMemoria As Boolean
    'Utente corrente
    Private UtenteCorrente As CurrentUser
    'Gestione delle viste collegate al menu
    Public objCurrentView As CurrentView
    'Gestione delle visteCollegate
    Public objCurrentView1 As CurrentView
    ''' <summary>
    ''' These slots start as Nothing, like the unnumbered view and views 1 and 2. Any reader must
    ''' test for Nothing before calling members on them.
    ''' </summary>
    Public objCurrentView2 As CurrentView
    Public objCurrentView3 As CurrentView
    Public objCurrentView4 As CurrentView
    Public objCurrentView5 As CurrentView
    Public objCurrentView6 As CurrentView
    Public objCurrentView7 As CurrentView
    Public objCurrentView8 As CurrentView
    Public objCurrentView9 As CurrentView
    Public objCurrentView10 As CurrentView
    Public objCurrentView11 As CurrentView
    Public objCurrentView12 As CurrentView
    Public objCurrentView13 As CurrentView
    Public objCurrentView14 As CurrentView
    Public objCurrentView15 As CurrentView
    Public objCurrentView16 As CurrentView
    Public objCurrentView17 As CurrentView
    Public objCurrentView18 As CurrentView
    Public objCurrentView19 As CurrentView
    Public objCurrentView20 As CurrentView

    ''' <summary>
    ''' Shared, so every instance of frmDorvoRio reads and writes this same view. Setting it from
    ''' one form replaces it for all of them, and it lives on after any single form is closed.
    ''' </summary>
    Public Shared objCurrentViewShow As CurrentView

    'Evento di cambiamento selezione vista 
    Public Event VistaPanelSelectedPanelChanged As VistaPanelSelectedPanelChangedEventHandler

    ''' <summary>
    ''' These Public fields can be read and replaced by any class that holds the form. No locking
    ''' surrounds them, so they are meant for access from the UI thread.
    ''' </summary>
    Public MovSel As Manager.MomaManager.Movimento
    Public SCSel As Manager.ScontrinoManager.Scontrino

    ''' <summary>
    ''' An unassigned String field holds Nothing, which is not an empty string and not
    ''' NESSUNA_SELEZIONE. A check against the constant therefore also has to allow for Nothing.
    ''' </summary>
    Public SelezioneNegozioArchivioSC As String

    Public FATSel As Manager.Fattura.FatturaManager.Fattura
    Public SelezioneNegozioArchivioFAT As String

    Public TRSel As Manager.TrasferimentoManager.Trasferimento
    ''' <summary>
    ''' The sender and receiver filters are separate fields. Either one can be set while the other
    ''' is still Nothing.
    ''' </summary>
    Public SelezioneNegozioMittenteArchivioTR As String
    Public SelezioneNegozioDestinatarioArchivioTR As String

    Public tipoClienteAnagrafica As Manager.ClientiManager.TipoCliente

    ''' <summary>
    ''' DateTime is a value type, so until it is assigned this field holds DateTime.MinValue rather
    ''' than Nothing. A test with "Is Nothing" cannot detect whether it has been set.
    ''' </summary>
    Public Avvio As DateTime
    Public stagioneCorrente As String
    Public negozio As Manager.NegoziManager.Negozio
    ''' <summary>
    ''' A Const is implicitly Shared. Other code can read it through the class name without a form
    ''' instance.
    ''' </summary>
    Public Const NESSUNA_SELEZIONE As String = "NESSUNA SELEZIONE"

    '***********************************************************************************
    '   RICERCA IN ARTICOLI
    '***********************************************************************************
    Private cmdCercaInArticoli As Data.Common.DbCommand
    ''' <summary>
    ''' Each search variant keeps its own DbCommand object. Its command text and parameter set
    ''' therefore stay separate from the other variants between runs.
    ''' </summary>
    Private cmdSelezioneArticolo As Data.Common.DbCommand
    Private cmdSelezioneArticoloTaglia As Data.Common.DbCommand

    ''' <summary>
    ''' These three commands start as Nothing like the others. Each one has to be built before any
    ''' search that uses it.
    ''' </summary>
    Private cmdSelezioneArticoloTagliaColore As Data.Common.DbCommand
    Private cmdSelezioneArticoloTagliaColoreStagione As Data.Common.DbCommand
    Private cmdSelezioneArticoloTagliaColorePrezzo As Data.Common.DbCommand

    ''' <summary>
    ''' Barcode lookups use their own pair of commands, separate from the article commands above.
    ''' </summary>
    Private cmdCercaInBarcode As Data.Common.DbCommand
    ''' <summary>
    ''' Unlike the neighbouring commands, this one is Public, so other classes can reuse it directly
    ''' through the form.
    ''' </summary>
    Public cmdSelezionaBarcode As Data.Common.DbCommand

    ''' <summary>
    ''' Because the port is Shared, all instances of the form use one SerialPort object. It is not
    ''' released when a form instance closes, so opening and closing it affects every instance.
    ''' </summary>
    Public Shared portaSeriale As System.IO.Ports.SerialPort
    ''' <summary>
    ''' The dialog reference starts as Nothing. It must be created before it is shown, and it can be
    ''' reused afterwards.
    ''' </summary>
    Private frmSelezionaDati As SelectDialog


#End Region


End Class
