' Designer half of a payment form for a receipt. Dispose releases the designer's component
' container. The Janus fields declare the docking panels, voucher and card button groups and
' grids, the numeric keypad buttons, the deducted-amount and courtesy-receipt number boxes, the
' note box, and the lottery-code box with its keyboard button. The private fields at the end hold
' form state that every partial part of the class can read and write.
Imports DorvoRio.Manager.ScontrinoManager.Scontrino
Imports DorvoRio.Manager.ScontrinoManager.Scontrino.PromoScontrinoManager

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPagamentoScontrino
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit Dispose call (disposing True) releases the container, never the
        ' finalizer path, and components stays Nothing when no designer component was added.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both paths so the form's own handle and child controls are always
        ' released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls; assigning a new control to a field
    ''' moves those handlers onto it.
    ''' </summary>
    Friend WithEvents uipMain As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uipMainContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents btnBS_Altro As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnBS_Negozio As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnBS_Elverix As Janus.Windows.EditControls.UIButton
    Friend WithEvents grdBuoni As Janus.Windows.GridEX.GridEX
    Friend WithEvents gbCarte As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents btnFC_Altro As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnFC_Negozio As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnFC_Elverix As Janus.Windows.EditControls.UIButton
    Friend WithEvents tabNote As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents edNote As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents pnlTastierino As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel0Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmb1 As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmb2 As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmb3 As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiButton4 As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiButton5 As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiButton6 As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiButton7 As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiButton8 As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiButton9 As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmb0 As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnDel As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiButtonVirgola As Janus.Windows.EditControls.UIButton
    Friend WithEvents grdCarte As Janus.Windows.GridEX.GridEX
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents edImportoDedotto As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents cmdIncrementaScontrinidiCortesia As Janus.Windows.EditControls.UIButton
    Friend WithEvents txtNumeroScontriniDicortesia As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents edCodiceLotteria As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents cmdTastiera As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiTabPage1 As Janus.Windows.UI.Tab.UITabPage

    ''' <summary>
    ''' Stays 0 until assigned, so 0 here means no ID has been set yet.
    ''' </summary>
    Private mIDScontrinoTServer As Integer

    'Per il pagamento misto

    Private mNumeroScontriniDiCortesia As Integer
    Private mStampaSecondoScontrino As Boolean

    ''' <summary>
    ''' Without WithEvents, Handles clauses cannot bind to this field; it is Nothing until a control
    ''' is assigned.
    ''' </summary>
    Private objApp As Janus.Windows.GridEX.EditControls.NumericEditBox

    ''' <summary>
    ''' Nothing until a list is assigned, so any read must allow for Nothing as well as an empty
    ''' list.
    ''' </summary>
    Private mPromo As List(Of PromoScontrino)

    Private mCodiceLotteria As String
    ''' <summary>
    ''' Defaults to False, like mStampaSecondoScontrino, while mCodiceLotteria defaults to Nothing.
    ''' </summary>
    Private boolInserimentoCodiceLotteria As Boolean

End Class
