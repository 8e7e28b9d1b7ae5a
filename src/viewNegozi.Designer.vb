<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class viewNegozi
    Inherits DorvoRio.viewBase

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents edCodice As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents edPaese As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents edProvincia As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents edCAP As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents edCitta As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents edIndirizzo As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents edDescrizione As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents gSelezione As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents btnSalva As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnEsci As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmbIDNegozio As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Esci2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Conferma2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmbIDCliente As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Nuovo As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Nuovo1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents grdMarchi As Janus.Windows.GridEX.GridEX
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents grdOperatori As Janus.Windows.GridEX.GridEX
    Friend WithEvents Cancella As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents NuovoOperatore As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents CancellaOperatore As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents CancellaNegozio1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents NuovoOperatore1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ModificaOperatore As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents gbStagioni As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents grdStagioni As Janus.Windows.GridEX.GridEX
    Friend WithEvents NuovaStagione As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator5 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents NuovaStagione1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ModificaStagione As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents CancellaStagione As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ModificaStagione1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents CancellaStagione1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents TimeLine1 As Janus.Windows.TimeLine.TimeLine
    Friend WithEvents ModificaOperatore1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents CancellaOperatore1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents edMail As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents edFax As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents edTelefono As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents edReferente As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents lblReferente As System.Windows.Forms.Label
    Friend WithEvents chkSyncCS As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents cmdGruppiWeb As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdGruppiWeb1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents chkExportWeb As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents DisabilitaNegozio As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents DisabilitaNegozio1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents uiNegozio As Janus.Windows.UI.Tab.UITab
    Friend WithEvents uiDatiNegozi As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents uiContatti As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents uiSync As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents chkDisabilitato As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents UiGroupBox3 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents dtaInvioSync As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents lblSyncIN As System.Windows.Forms.Label
    Friend WithEvents dtaRicezioneSync As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents lblSyncOUT As System.Windows.Forms.Label
    Friend WithEvents btnRicezioneSync As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnInvioSync As Janus.Windows.EditControls.UIButton
    Friend WithEvents gbSyncDradetix As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents btnSyncDradetix As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnSyncFCDradetix As Janus.Windows.EditControls.UIButton
    Friend WithEvents dtaSyncDradetix As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents lblSynvDradetix As System.Windows.Forms.Label
    Friend WithEvents dtaSyncFCDradetix As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents lblSyncFCDradetix As System.Windows.Forms.Label
    Friend WithEvents UiTabPage1 As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents UiGroupBox4 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents txtSostituitoIl As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbIdNegozioInSostituzione As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents cmdCancellaSostituzione As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnStartUP As Janus.Windows.EditControls.UIButton
    Friend WithEvents dtaStartUP As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents IvaDataSet As DorvoRio.IvaDataSet
    Friend WithEvents TblIvaTableAdapter As DorvoRio.IvaDataSetTableAdapters.tblIvaTableAdapter
    Friend WithEvents gbPagamenti As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cmbIva As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents btnResetSellout As Janus.Windows.EditControls.UIButton

    Private mNegozio As DorvoRio.Manager.NegoziManager.Negozio
    Private lstDV As List(Of DorvoRio.fendalia.common.DesvarManager.DesVar)

End Class
