' Declares the designer-managed part of a viewBase form: its Janus commands, buttons, edit boxes
' and labels, plus private per-form state (a DocumentiDataContext, an Articolo, an Articolo list,
' two default strings and two DbCommand objects). Dispose frees the components container, then
' passes cleanup to viewBase.
Imports System.Data.Common
Imports DorvoRio.DocumentiManager

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class viewCreaPL
    Inherits viewBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only when disposing is True and the container exists, so a call
        ' with disposing False skips them.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case so viewBase can release its own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in the class bind to these controls' events.
    ''' </summary>
    Friend WithEvents Separator8 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdImportaListaConAnagrafica As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdImportaListaConAnagrafica1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents btnAdattaLarghezza As Janus.Windows.EditControls.UIButton
    Friend WithEvents txtTotPrz As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTotQta As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents btnControlla As Janus.Windows.EditControls.UIButton
    Friend WithEvents txtScontoOutlet As Janus.Windows.GridEX.EditControls.IntegerUpDown
    Friend WithEvents lblSconto As System.Windows.Forms.Label

    Private ctx As DocumentiDataContext
    Private ultimoArticolo As Articolo
    Private lstArticoli As List(Of Articolo)
    Dim defaultAnno, defaultStagione As String

    ''' <summary>
    ''' Typed as the provider-neutral DbCommand, so any ADO.NET provider's command can be assigned.
    ''' </summary>
    Dim cmdSelezioneArticoloTaglia As DbCommand

    Dim cmdSelezioneArticoloTagliaColore As DbCommand
End Class
