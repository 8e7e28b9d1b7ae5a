Partial Class frmPagamentoScontrino
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    Friend WithEvents edVersatoCONT As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents edTotale As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edDeduzione As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edTotaleScontato As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents gDatiScontrino As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents edVersatoALTRO As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edVersatoASSEG As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edVersatoCARTA As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edVersatoPOS As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents btnPagamentoALTRO As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnPagamentoASSEG As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnPagamentoCARTA As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnPagamentoPOS As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnPagamentoCONT As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnResetPagamenti As Janus.Windows.EditControls.UIButton
    Friend WithEvents lblDeduzioneRighe As System.Windows.Forms.Label
    Friend WithEvents chkScontrinoDiCortesia As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents edVersato As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents btnPagato As Janus.Windows.EditControls.UIButton
    Friend WithEvents edTotaleVersato As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents edResto As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents uipBottom As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uipBottomContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents UiCommandManager1 As Janus.Windows.UI.CommandBars.UICommandManager
    Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents cntMenu_Carte As Janus.Windows.UI.CommandBars.UIContextMenu
    Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents cmdFC_Elverix As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdFC_Negozio As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdFC_Altro As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdFC_ELVERIX1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdFC_Altro1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdBS_Elverix As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdBS_Negozio As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdBS_Altro As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cntMenu_Buoni As Janus.Windows.UI.CommandBars.UIContextMenu
    Friend WithEvents cmdBS_Elverix1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdBS_Altro1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents gbPagamenti As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents FC_NEGOZIO1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents BS_NEGOZIO1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents VisualStyleManager1 As Janus.Windows.Common.VisualStyleManager
    Friend WithEvents uiTab As Janus.Windows.UI.Tab.UITab
    Friend WithEvents tabPagamento As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents tabPromozioni As Janus.Windows.UI.Tab.UITabPage
#End Region

End Class
