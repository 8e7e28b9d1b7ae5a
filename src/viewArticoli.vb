' Designer-managed half of the viewArticoli view, a viewBase subclass. It declares the Janus
' command, group-box, checkbox, up-down and combo controls, and the fields the rest of the class
' shares: grid-initialization flag, worker threads, current article and state, grid filter
' conditions, article filter list, splash form and grid groups.
Imports DorvoRio.Manager
Imports System.ComponentModel
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class viewArticoli
    Inherits viewBase

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on explicit disposal, and only when the designer
        ' created the container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base view is disposed after the child components, so viewBase cleanup runs last.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class bind to these controls' events.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdStampaSecondaria As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdStampaSecondaria1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents UIGBoxStagione As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents chkStagioneTgCl As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkFiltraStagione As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents edAnnoStagione As Janus.Windows.GridEX.EditControls.IntegerUpDown
    Friend WithEvents cmbStagioneCorrente As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmdStampaModifichePrezzi As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents StampaModifichePrezzi As Janus.Windows.UI.CommandBars.UICommand

#Region "Variabili"
    Dim init As Boolean 'Flag initGriglia

    ' Gestione dei Thread
    Private myLstOfThread As List(Of Thread)

    'Object
    Dim mArticolo As Manager.ArticoliManager.Articolo
    Dim mStatoArticolo As Manager.ArticoliManager.Articolo.StatoArticolo

    'Filtri
    Dim fcArticolo As Janus.Windows.GridEX.GridEXFilterCondition
    Dim fcArticoloD As Janus.Windows.GridEX.GridEXFilterCondition
    Dim strAnomalieArticolo As String

    'Lista Filtro Articoli
    Dim lstFiltroArticoli As List(Of String)

    'Splash Screen
    Dim spl As frmSplashWait

    ''' <summary>
    ''' Because of WithEvents, assigning a new form rewires its event handlers automatically.
    ''' </summary>
    Dim WithEvents frmArticolo As frmConfermaArticoloModificato

#End Region
#Region "Costanti"

    ''' <summary>
    ''' These groups have no initializers, so they stay Nothing until assigned elsewhere in the
    ''' class.
    ''' </summary>
    Private grpCollezione As Janus.Windows.GridEX.GridEXGroup
    Private grpFascia As Janus.Windows.GridEX.GridEXGroup
    Private grpTaglia As Janus.Windows.GridEX.GridEXGroup
    Private grpColore As Janus.Windows.GridEX.GridEXGroup

#End Region


End Class
