<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class viewArchivioMoMa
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
        Me.lblNegozio = New System.Windows.Forms.Label()
        Me.cmbNegozio = New Janus.Windows.EditControls.UIComboBox()
        Me.grdMoMa = New Janus.Windows.GridEX.GridEX()
        Me.grdRighe = New Janus.Windows.GridEX.GridEX()
        Me.btnAggiorna = New Janus.Windows.EditControls.UIButton()
        Me.btnEsci = New Janus.Windows.EditControls.UIButton()
        Me.cmdAggiorna = New Janus.Windows.UI.CommandBars.UICommand("Aggiorna")
        Me.cmdEsci = New Janus.Windows.UI.CommandBars.UICommand("Esci")
        CType(Me.grdMoMa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdRighe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanelProva.SuspendLayout()
        Me.uiPanelProvaContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdViewManager
        '
        Me.cmdViewManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.cmdAggiorna, Me.cmdEsci})
        '
        'uiPanelProva
        '
        Me.uiPanelProva.Size = New System.Drawing.Size(778, 448)
        Me.uiPanelProva.Text = "Storico Rettifiche"
        '
        'uiPanelProvaContainer
        '
        Me.uiPanelProvaContainer.Controls.Add(Me.lblNegozio)
        Me.uiPanelProvaContainer.Controls.Add(Me.cmbNegozio)
        Me.uiPanelProvaContainer.Controls.Add(Me.grdMoMa)
        Me.uiPanelProvaContainer.Controls.Add(Me.grdRighe)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnAggiorna)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnEsci)
        Me.uiPanelProvaContainer.Size = New System.Drawing.Size(776, 424)
        '
        'lblNegozio
        '
        Me.lblNegozio.AutoSize = True
        Me.lblNegozio.BackColor = System.Drawing.Color.Transparent
        Me.lblNegozio.Location = New System.Drawing.Point(12, 15)
        Me.lblNegozio.Name = "lblNegozio"
        Me.lblNegozio.Size = New System.Drawing.Size(60, 13)
        Me.lblNegozio.TabIndex = 0
        Me.lblNegozio.Text = "Negozio:"
        '
        'cmbNegozio
        '
        Me.cmbNegozio.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbNegozio.Location = New System.Drawing.Point(80, 12)
        Me.cmbNegozio.Name = "cmbNegozio"
        Me.cmbNegozio.Size = New System.Drawing.Size(260, 20)
        Me.cmbNegozio.TabIndex = 1
        '
        'grdMoMa
        '
        Me.grdMoMa.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdMoMa.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.False
        Me.grdMoMa.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
        Me.grdMoMa.ColumnAutoResize = True
        Me.grdMoMa.GroupByBoxVisible = False
        Me.grdMoMa.Location = New System.Drawing.Point(12, 40)
        Me.grdMoMa.Name = "grdMoMa"
        Me.grdMoMa.Size = New System.Drawing.Size(752, 180)
        Me.grdMoMa.TabIndex = 2
        '
        'grdRighe
        '
        Me.grdRighe.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdRighe.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.False
        Me.grdRighe.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
        Me.grdRighe.ColumnAutoResize = True
        Me.grdRighe.GroupByBoxVisible = False
        Me.grdRighe.Location = New System.Drawing.Point(12, 228)
        Me.grdRighe.Name = "grdRighe"
        Me.grdRighe.Size = New System.Drawing.Size(752, 147)
        Me.grdRighe.TabIndex = 3
        '
        'btnAggiorna
        '
        Me.btnAggiorna.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnAggiorna.Image = My.Resources.Resources.bottone_ok_24
        Me.btnAggiorna.Location = New System.Drawing.Point(538, 387)
        Me.btnAggiorna.Name = "btnAggiorna"
        Me.btnAggiorna.Size = New System.Drawing.Size(110, 25)
        Me.btnAggiorna.TabIndex = 4
        Me.btnAggiorna.Text = "Aggiorna - F5"
        Me.btnAggiorna.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnEsci
        '
        Me.btnEsci.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnEsci.Image = My.Resources.Resources.button_cancel_24
        Me.btnEsci.Location = New System.Drawing.Point(654, 387)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(110, 25)
        Me.btnEsci.TabIndex = 5
        Me.btnEsci.Text = "Esci - F4"
        Me.btnEsci.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdAggiorna
        '
        Me.cmdAggiorna.Key = "Aggiorna"
        Me.cmdAggiorna.Name = "cmdAggiorna"
        Me.cmdAggiorna.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.cmdAggiorna.Text = "Aggiorna - F5"
        '
        'cmdEsci
        '
        Me.cmdEsci.Key = "Esci"
        Me.cmdEsci.Name = "cmdEsci"
        Me.cmdEsci.Shortcut = System.Windows.Forms.Shortcut.F4
        Me.cmdEsci.Text = "Esci - F4"
        '
        'viewArchivioMoMa
        '
        Me.Name = "viewArchivioMoMa"
        Me.Size = New System.Drawing.Size(784, 480)
        Me.Controls.SetChildIndex(Me.uiPanelProva, 0)
        CType(Me.grdMoMa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdRighe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanelProvaContainer.ResumeLayout(False)
        Me.uiPanelProvaContainer.PerformLayout()
        Me.uiPanelProva.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblNegozio As System.Windows.Forms.Label
    Friend WithEvents cmbNegozio As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents grdMoMa As Janus.Windows.GridEX.GridEX
    Friend WithEvents grdRighe As Janus.Windows.GridEX.GridEX
    Friend WithEvents btnAggiorna As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnEsci As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdAggiorna As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdEsci As Janus.Windows.UI.CommandBars.UICommand
End Class
