Imports DorvoRio.Manager.PromozioniManager
Imports DorvoRio.CommonClass

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class viewFidelity
    Inherits DorvoRio.viewBase

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents gSelezione As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents gridFidelity As Janus.Windows.GridEX.GridEX
    Friend WithEvents uitPromo As Janus.Windows.UI.Tab.UITab
    Friend WithEvents uitDatiPromo As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents uitContatti As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents btnSalva As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnEsci As Janus.Windows.EditControls.UIButton
    Friend WithEvents gbAna As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents edRagSociale As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ccNascita As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents edIndirizzo As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents edCitta As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents edCAP As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents edProvincia As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents edPaese As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents cmbSesso As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gNote As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents edNote As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents UiTabPage1 As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents gbPromo As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents edSconto As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edPunti As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents edCarta As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents edCellulare As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents edEmail As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents edTelefono As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents gridMovimenti As Janus.Windows.GridEX.GridEX
    Friend WithEvents cmdNuovaCard As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdDisabilitaCard As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdNuovaPromo As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdNuovo1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdDisabilita1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdNuovaPromo1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdAttivaPromoFide As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdAttivaPromoFide1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdDisattivaPromoFide As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdDisattivaPromoFide1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents btnStornaPunti As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnAggiungiPunti As Janus.Windows.EditControls.UIButton
    Friend WithEvents edPromo As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents btnAzzeraPunti As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents gridPromo As Janus.Windows.GridEX.GridEX
    Friend WithEvents Separator2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents btnCreaCliente As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents chkAbilitata As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmbCircuito As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents edIDCliente As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents edRagSoc1 As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents edPuntiRichiesti As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents edScontoMax As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cmdEditaPromo As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdEditaPromo1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents btnSelezionaCliente As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnEmettiBuono As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ccFineValidita As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents cmdEsportaFidelity As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdEsportaFidelity1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents GridEXExporter1 As Janus.Windows.GridEX.Export.GridEXExporter

End Class
