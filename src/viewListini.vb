' Designer-side part of a form derived from viewBase: it holds the form's component container,
' data context, manager and selected-entry fields, and releases the container and context on
' disposal.
Imports Janus.Windows.GridEX
Imports System.ComponentModel
Imports Janus.Windows.UI
Imports DorvoRio.Manager

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class viewListini
    Inherits DorvoRio.viewBase

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The data context is disposed on every call, whatever the disposing flag, before the base
        ' class releases its own resources.
        ctx.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Dim ctx As ctxListiniDataContext
    Dim lstMng As ListinoArticoloManager
    Dim listinosel As ListinoArticoloManager.listino
End Class
