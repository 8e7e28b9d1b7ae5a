' Declares the fields of the viewFatture form, a viewBase subclass: the Janus edit boxes, labels,
' calendar combo, multi-column combo, command bar and commands, a typed IvaDataSet with its table
' adapter, and the manager objects and working state behind them. WithEvents on each control lets
' any method with a Handles clause for it follow the control when the field is reassigned. The
' state fields cover the sending shop, the receiving customer, flags for the source of the
' billing, client and server IDs, a counter, the invoice number and date, and season strings.
Option Explicit On

Imports System
Imports System.IO.Path
Imports System.Data.SqlClient
Imports log4net
Imports System.IO.Compression
Imports Janus.Windows
Imports System.Threading
Imports DorvoRio.Utility.CryptString
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms
Imports SerializatoreXML


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class viewFatture
    Inherits viewBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed cleanup runs only when disposing is True and the container exists, so the
        ' finalizer path (disposing False) and a form that never created the container both skip
        ' it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base class is disposed after this form's own components, on both the disposing and
        ' the finalizer path.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents edTelDestinatario As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents edTotaleIVA As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents edTotaleImponibile As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents edNumeroDocumentoOrigine As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents edTipoDocumentoOrigine As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents edIDDocumentoT As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents edIDNegozioDocumento As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents edFaxDestinatario As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label19 As System.Windows.Forms.Label

    Friend WithEvents UiCommandBar1 As Janus.Windows.UI.CommandBars.UICommandBar
    Friend WithEvents ClienteDaAna1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator7 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ClienteMan1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents DatiClienteDaAna As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents DatiClienteMan As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents edDataDocumento As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents edRagSocDestinatario As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents edIDClienteDestinatario As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents ccDataFatt As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents edPrefissoFattNegozio As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cmbIva As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    ''' <summary>
    ''' The typed DataSet and its generated table adapter are paired here; the adapter type lives in
    ''' the IvaDataSetTableAdapters namespace and works on the tblIva table.
    ''' </summary>
    Friend WithEvents IvaDataSet As DorvoRio.IvaDataSet
    Friend WithEvents TblIvaTableAdapter As DorvoRio.IvaDataSetTableAdapters.tblIvaTableAdapter
    Friend WithEvents edNegozioMittente As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label22 As System.Windows.Forms.Label

    ''' <summary>
    ''' The list has no initializer, so it is Nothing until something assigns it, and adding to it
    ''' before then raises a NullReferenceException.
    ''' </summary>
    Dim myLstOfThread As List(Of Threading.Thread)

#Region "Dichiarazioni"

#Region "MANAGERS"
    Dim miaFattura As DorvoRio.Manager.Fattura.FatturaManager.Fattura
    Dim FATTMng As DorvoRio.Manager.Fattura.FatturaManager

    Dim CLMng As DorvoRio.Manager.ClientiManager
    Dim NGMng As DorvoRio.Manager.NegoziManager
    Dim DVMng As DorvoRio.fendalia.common.DesvarManager

#End Region

#Region "Costanti"
    ''' <summary>
    ''' Although it sits in the Costanti region, this is an ordinary writable Integer with no
    ''' initializer, so it reads 0 until assigned.
    ''' </summary>
    Private INT_DECIMALI_CALCOLO_IMPONIBILE As Integer
#End Region

    Dim negozioMittente As DorvoRio.Manager.NegoziManager.Negozio
    Dim clienteDestinatario As DorvoRio.Manager.ClientiManager.Cliente
    Dim codIvaCliente As String

    Dim lstCL As List(Of DorvoRio.Manager.ClientiManager.Cliente)


    Dim cmdLeggiCliente As System.Data.Common.DbCommand
    'variabili gestione di fatturazione da storico
    Dim daArchivio As Boolean
    ''' <summary>
    ''' Like daArchivio, these flags start False, while appSc and appBolla are Nothing until a
    ''' Scontrino or Trasferimento is assigned.
    ''' </summary>
    Dim daScontrini As Boolean
    Dim daBolle As Boolean
    Dim appSc As DorvoRio.Manager.ScontrinoManager.Scontrino
    Dim appBolla As DorvoRio.Manager.TrasferimentoManager.Trasferimento

    ''' <summary>
    ''' Both IDs start at 0, and SyncCS starts as Nothing, so code reading them must run after they
    ''' are set.
    ''' </summary>
    Dim IDFatturaTClient As Integer
    Dim IDFatturaTServer As Integer
    Dim SyncCS As String
    ''' <summary>
    ''' cntFatt, NumeroFatturaNegozio and DataFatturaNegozio begin as Nothing, 0 and Date.MinValue
    ''' respectively.
    ''' </summary>
    Dim cntFatt As DorvoRio.Manager.Fattura.FatturaManager.contatoreFatture
    Dim NumeroFatturaNegozio As Integer
    Dim DataFatturaNegozio As Date
    Dim AnnoStagione As String
    Dim Stagione As String
    Dim stagioneCorrente As String

    ''' <summary>
    ''' A Date field without initializer holds Date.MinValue, which is midnight on 1 January of year
    ''' 1, until assigned.
    ''' </summary>
    Dim TempoFiltroLog As Date

#End Region

End Class
