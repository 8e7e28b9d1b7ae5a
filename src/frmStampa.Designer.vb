<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStampa
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.CrystalReportViewer1 = New CrystalDecisions.Windows.Forms.CrystalReportViewer
        Me.rptPakingListApp = New DorvoRio.rptPackingList
        Me.rptOrdiniApp = New DorvoRio.rptOrdini
        Me.rptGiacenza1 = New DorvoRio.rptGiacenza
        Me.rptStatisticaVenduto1 = New DorvoRio.rptStatisticaVenduto
        Me.rptStatisticaVendutoPerPeriodo1 = New DorvoRio.rptStatisticaVendutoPerPeriodo
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiMain = New Janus.Windows.UI.Dock.UIPanel
        Me.uiMainContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.uiMainPanel = New Janus.Windows.UI.Dock.UIPanelGroup
        Me.rptCaricatoOrdinato1 = New DorvoRio.rptCaricatoOrdinato
        Me.rptCaricatoVenduto1 = New DorvoRio.rptCaricatoVenduto
        Me.rptScontrini1 = New DorvoRio.rptScontrini
        Me.rptStatisticaTheBestOf1 = New DorvoRio.rptStatisticaTheBestOf
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiMain.SuspendLayout()
        Me.uiMainContainer.SuspendLayout()
        CType(Me.uiMainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CrystalReportViewer1
        '
        Me.CrystalReportViewer1.ActiveViewIndex = -1
        Me.CrystalReportViewer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CrystalReportViewer1.DisplayGroupTree = False
        Me.CrystalReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CrystalReportViewer1.Location = New System.Drawing.Point(0, 0)
        Me.CrystalReportViewer1.Name = "CrystalReportViewer1"
        Me.CrystalReportViewer1.Size = New System.Drawing.Size(645, 486)
        Me.CrystalReportViewer1.TabIndex = 0
        Me.CrystalReportViewer1.Visible = False
        '
        'rptPakingListApp
        '
        '
        'rptOrdiniApp
        '
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.uiMain.Id = New System.Guid("9caae7fa-51d0-4c5f-b049-37acc6d93ae8")
        Me.UiPanelManager1.Panels.Add(Me.uiMain)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("9caae7fa-51d0-4c5f-b049-37acc6d93ae8"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(647, 488), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("9caae7fa-51d0-4c5f-b049-37acc6d93ae8"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiMain
        '
        Me.uiMain.AutoHideButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiMain.BackColor = System.Drawing.SystemColors.Control
        Me.uiMain.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiMain.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiMain.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.ControlContainer
        Me.uiMain.InnerContainer = Me.uiMainContainer
        Me.uiMain.Location = New System.Drawing.Point(3, 3)
        Me.uiMain.Name = "uiMain"
        Me.uiMain.Size = New System.Drawing.Size(647, 488)
        Me.uiMain.TabIndex = 4
        Me.uiMain.Text = "Main"
        '
        'uiMainContainer
        '
        Me.uiMainContainer.BackColor = System.Drawing.SystemColors.Control
        Me.uiMainContainer.Controls.Add(Me.CrystalReportViewer1)
        Me.uiMainContainer.Location = New System.Drawing.Point(1, 1)
        Me.uiMainContainer.Name = "uiMainContainer"
        Me.uiMainContainer.Size = New System.Drawing.Size(645, 486)
        Me.uiMainContainer.TabIndex = 0
        '
        'uiMainPanel
        '
        Me.uiMainPanel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiMainPanel.Location = New System.Drawing.Point(3, 3)
        Me.uiMainPanel.Name = "uiMainPanel"
        Me.uiMainPanel.Size = New System.Drawing.Size(200, 488)
        Me.uiMainPanel.TabIndex = 4
        Me.uiMainPanel.Text = "MainPanel"
        '
        'rptCaricatoOrdinato1
        '
        '
        'rptStatisticaVenduto1
        '
        '
        'rptStatisticaVendutoPerPeriodo1
        '
        '
        'frmStampa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.ClientSize = New System.Drawing.Size(653, 494)
        Me.Controls.Add(Me.uiMain)
        Me.Name = "frmStampa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestione Stampe"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiMain.ResumeLayout(False)
        Me.uiMainContainer.ResumeLayout(False)
        CType(Me.uiMainPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rptPakingListApp As DorvoRio.rptPackingList
    Friend WithEvents rptOrdiniApp As DorvoRio.rptOrdini
    Friend WithEvents CrystalReportViewer1 As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents rptGiacenza1 As DorvoRio.rptGiacenza
    Friend WithEvents rptStatisticaVenduto1 As DorvoRio.rptStatisticaVenduto
    Friend WithEvents rptStatisticaVendutoPerPeriodo1 As DorvoRio.rptStatisticaVendutoPerPeriodo
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiMainPanel As Janus.Windows.UI.Dock.UIPanelGroup
    Friend WithEvents uiMain As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiMainContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents rptCaricatoOrdinato1 As DorvoRio.rptCaricatoOrdinato
    Friend WithEvents rptCaricatoVenduto1 As DorvoRio.rptCaricatoVenduto
    Friend WithEvents rptScontrini1 As DorvoRio.rptScontrini
    Friend WithEvents rptStatisticaTheBestOf1 As DorvoRio.rptStatisticaTheBestOf
End Class
