Partial Class frmDorvoRio
    Inherits System.Windows.Forms.Form

    Friend WithEvents uiPanelMenu As Janus.Windows.UI.Dock.UIPanelGroup
    Friend WithEvents uiPanelNavigator As Janus.Windows.UI.Dock.UIPanel


    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiVistePanel As Janus.Windows.UI.Dock.UIPanelGroup
    Friend WithEvents uiMessaggiPanel As Janus.Windows.UI.Dock.UIPanel

    Friend WithEvents uiMessaggiPanelContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uiLogPanel As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiLogPanelContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents GridEXLog As Janus.Windows.GridEX.GridEX
    Public WithEvents VisualStyleManager1 As Janus.Windows.Common.VisualStyleManager
    Friend WithEvents MainStatusBar As Janus.Windows.Ribbon.RibbonStatusBar
    Friend WithEvents CCCUtente As Janus.Windows.Ribbon.LabelCommand
    Friend WithEvents PBAvanzamento As Janus.Windows.EditControls.UIProgressBar
    Friend WithEvents PBMemoria As Janus.Windows.EditControls.UIProgressBar
    Friend WithEvents CCCData As Janus.Windows.Ribbon.LabelCommand
    Friend WithEvents CCCMemoria As Janus.Windows.Ribbon.ContainerControlCommand
    Friend WithEvents RTPackinglist As Janus.Windows.Ribbon.RibbonTab
    Friend WithEvents RTOrdini As Janus.Windows.Ribbon.RibbonTab
    Friend WithEvents GRPackinglist As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents ImportaPL As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents RTScontrini As Janus.Windows.Ribbon.RibbonTab
    Friend WithEvents RTTrasferimenti As Janus.Windows.Ribbon.RibbonTab
    Friend WithEvents GROrdini As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents ImportaORD As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents GRScontrini As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents NuovoSC As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents CaricaSC As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents GRTrasferimenti As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents NuovoTR As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents CaricaTR As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents RaggruppaTR As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents JanusSuperTip1 As Janus.Windows.Common.JanusSuperTip
    Friend WithEvents CCCAvanzamento As Janus.Windows.Ribbon.ContainerControlCommand
    Friend WithEvents DropDownCommand1 As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents BCBarraDiStato As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents BCBarraDiMemoria As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents DropDownCommand2 As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ButtonCommand3 As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents ButtonCommand5 As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents ButtonCommand4 As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents OfficeFormAdorner1 As Janus.Windows.Ribbon.OfficeFormAdorner
    Friend WithEvents uiMainPanel As Janus.Windows.UI.Dock.UIPanelGroup
    Friend WithEvents RTImportExport As Janus.Windows.Ribbon.RibbonTab
    Friend WithEvents RibbonGroup1 As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents btnImportaServer As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents btnEsportaServer As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents Ribbon1 As Janus.Windows.Ribbon.Ribbon
    Friend WithEvents PreferenzeSC As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents uiSystemLogsPanel As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiSystemLogPanelContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Public WithEvents GridEXSystemLog As Janus.Windows.GridEX.GridEX
    Friend WithEvents RTAnagrafica As Janus.Windows.Ribbon.RibbonTab
    Friend WithEvents GRAnagrafica As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents Articoli As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents Clienti As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents Negozi As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents RTMagazzino As Janus.Windows.Ribbon.RibbonTab
    Friend WithEvents GRMagazzino As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents SituazioneMG As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents RettificheMG As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents btnControllaLogSelezionato As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnControllaLogVisibili As Janus.Windows.EditControls.UIButton
    Friend WithEvents PreferenzeTR As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents Utenti As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents StoricoPL As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents StoricoORD As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents btnStoricoTirelle As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents btnVisualizzaMoMa As Janus.Windows.Ribbon.ButtonCommand
End Class
