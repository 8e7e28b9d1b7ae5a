<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class viewExport
    Inherits DorvoRio.viewBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grdNegozi = New Janus.Windows.GridEX.GridEX()
        Me.chkTuttiGliArticoli = New Janus.Windows.EditControls.UICheckBox()
        Me.chkSenzaAnagrafica = New Janus.Windows.EditControls.UICheckBox()
        Me.chkSoloModificati = New Janus.Windows.EditControls.UICheckBox()
        Me.ccDaData = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.lblEsportazione = New System.Windows.Forms.Label()
        Me.btnEsporta = New Janus.Windows.EditControls.UIButton()
        Me.btnEsci = New Janus.Windows.EditControls.UIButton()
        Me.cmdEsporta = New Janus.Windows.UI.CommandBars.UICommand("cmdEsporta")
        Me.cmdEsci = New Janus.Windows.UI.CommandBars.UICommand("Esci")
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanelProva.SuspendLayout()
        Me.uiPanelProvaContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdViewManager
        '
        Me.cmdViewManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.cmdEsporta, Me.cmdEsci})
        '
        'uiPanelProva
        '
        Me.uiPanelProva.Size = New System.Drawing.Size(778, 448)
        Me.uiPanelProva.Text = "Invia Dati ai Negozi"
        '
        'uiPanelProvaContainer
        '
        Me.uiPanelProvaContainer.Controls.Add(Me.grdNegozi)
        Me.uiPanelProvaContainer.Controls.Add(Me.chkTuttiGliArticoli)
        Me.uiPanelProvaContainer.Controls.Add(Me.chkSenzaAnagrafica)
        Me.uiPanelProvaContainer.Controls.Add(Me.chkSoloModificati)
        Me.uiPanelProvaContainer.Controls.Add(Me.ccDaData)
        Me.uiPanelProvaContainer.Controls.Add(Me.lblEsportazione)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnEsporta)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnEsci)
        Me.uiPanelProvaContainer.Size = New System.Drawing.Size(776, 424)
        '
        'grdNegozi
        '
        Me.grdNegozi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.grdNegozi.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.True
        Me.grdNegozi.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
        Me.grdNegozi.ColumnAutoResize = True
        Me.grdNegozi.GroupByBoxVisible = False
        Me.grdNegozi.Location = New System.Drawing.Point(12, 12)
        Me.grdNegozi.Name = "grdNegozi"
        Me.grdNegozi.Size = New System.Drawing.Size(480, 363)
        Me.grdNegozi.TabIndex = 0
        '
        'chkTuttiGliArticoli
        '
        Me.chkTuttiGliArticoli.Location = New System.Drawing.Point(510, 12)
        Me.chkTuttiGliArticoli.Name = "chkTuttiGliArticoli"
        Me.chkTuttiGliArticoli.Size = New System.Drawing.Size(240, 20)
        Me.chkTuttiGliArticoli.TabIndex = 1
        Me.chkTuttiGliArticoli.Text = "Tutti gli articoli"
        Me.chkTuttiGliArticoli.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkSenzaAnagrafica
        '
        Me.chkSenzaAnagrafica.Location = New System.Drawing.Point(510, 37)
        Me.chkSenzaAnagrafica.Name = "chkSenzaAnagrafica"
        Me.chkSenzaAnagrafica.Size = New System.Drawing.Size(240, 20)
        Me.chkSenzaAnagrafica.TabIndex = 2
        Me.chkSenzaAnagrafica.Text = "Senza anagrafica"
        Me.chkSenzaAnagrafica.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkSoloModificati
        '
        Me.chkSoloModificati.Location = New System.Drawing.Point(510, 62)
        Me.chkSoloModificati.Name = "chkSoloModificati"
        Me.chkSoloModificati.Size = New System.Drawing.Size(240, 20)
        Me.chkSoloModificati.TabIndex = 3
        Me.chkSoloModificati.Text = "Solo i dati modificati dal:"
        Me.chkSoloModificati.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'ccDaData
        '
        Me.ccDaData.Nullable = False
        Me.ccDaData.Location = New System.Drawing.Point(530, 87)
        Me.ccDaData.Name = "ccDaData"
        Me.ccDaData.Size = New System.Drawing.Size(120, 20)
        Me.ccDaData.TabIndex = 4
        '
        'lblEsportazione
        '
        Me.lblEsportazione.AutoSize = True
        Me.lblEsportazione.BackColor = System.Drawing.Color.Transparent
        Me.lblEsportazione.Location = New System.Drawing.Point(510, 120)
        Me.lblEsportazione.Name = "lblEsportazione"
        Me.lblEsportazione.Size = New System.Drawing.Size(240, 13)
        Me.lblEsportazione.TabIndex = 5
        '
        'btnEsporta
        '
        Me.btnEsporta.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnEsporta.Image = My.Resources.Resources.bottone_ok_24
        Me.btnEsporta.Location = New System.Drawing.Point(538, 387)
        Me.btnEsporta.Name = "btnEsporta"
        Me.btnEsporta.Size = New System.Drawing.Size(110, 25)
        Me.btnEsporta.TabIndex = 6
        Me.btnEsporta.Text = "Esporta - F10"
        Me.btnEsporta.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnEsci
        '
        Me.btnEsci.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnEsci.Image = My.Resources.Resources.button_cancel_24
        Me.btnEsci.Location = New System.Drawing.Point(654, 387)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(110, 25)
        Me.btnEsci.TabIndex = 7
        Me.btnEsci.Text = "Esci - F4"
        Me.btnEsci.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdEsporta
        '
        Me.cmdEsporta.Key = "cmdEsporta"
        Me.cmdEsporta.Name = "cmdEsporta"
        Me.cmdEsporta.Shortcut = System.Windows.Forms.Shortcut.F10
        Me.cmdEsporta.Text = "Esporta - F10"
        '
        'cmdEsci
        '
        Me.cmdEsci.Key = "Esci"
        Me.cmdEsci.Name = "cmdEsci"
        Me.cmdEsci.Shortcut = System.Windows.Forms.Shortcut.F4
        Me.cmdEsci.Text = "Esci - F4"
        '
        'viewExport
        '
        Me.Name = "viewExport"
        Me.Size = New System.Drawing.Size(784, 480)
        Me.Controls.SetChildIndex(Me.uiPanelProva, 0)
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanelProvaContainer.ResumeLayout(False)
        Me.uiPanelProvaContainer.PerformLayout()
        Me.uiPanelProva.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdNegozi As Janus.Windows.GridEX.GridEX
    Friend WithEvents chkTuttiGliArticoli As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkSenzaAnagrafica As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkSoloModificati As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents ccDaData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents lblEsportazione As System.Windows.Forms.Label
    Friend WithEvents btnEsporta As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnEsci As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdEsporta As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdEsci As Janus.Windows.UI.CommandBars.UICommand
End Class
