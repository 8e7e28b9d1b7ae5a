<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class viewGruppiTaglie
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
        Me.grdGruppi = New Janus.Windows.GridEX.GridEX()
        Me.lblGruppo = New System.Windows.Forms.Label()
        Me.lblTaglie = New System.Windows.Forms.Label()
        Me.edTaglie = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.btnNuovo = New Janus.Windows.EditControls.UIButton()
        Me.btnElimina = New Janus.Windows.EditControls.UIButton()
        Me.btnSalva = New Janus.Windows.EditControls.UIButton()
        Me.btnEsci = New Janus.Windows.EditControls.UIButton()
        Me.cmdNuovo = New Janus.Windows.UI.CommandBars.UICommand("Nuovo")
        Me.cmdElimina = New Janus.Windows.UI.CommandBars.UICommand("Elimina")
        Me.cmdSalva = New Janus.Windows.UI.CommandBars.UICommand("Salva")
        Me.cmdEsci = New Janus.Windows.UI.CommandBars.UICommand("Esci")
        CType(Me.grdGruppi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanelProva.SuspendLayout()
        Me.uiPanelProvaContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdViewManager
        '
        Me.cmdViewManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.cmdNuovo, Me.cmdElimina, Me.cmdSalva, Me.cmdEsci})
        '
        'uiPanelProva
        '
        Me.uiPanelProva.Size = New System.Drawing.Size(778, 448)
        Me.uiPanelProva.Text = "Gruppi Taglie"
        '
        'uiPanelProvaContainer
        '
        Me.uiPanelProvaContainer.Controls.Add(Me.grdGruppi)
        Me.uiPanelProvaContainer.Controls.Add(Me.lblGruppo)
        Me.uiPanelProvaContainer.Controls.Add(Me.lblTaglie)
        Me.uiPanelProvaContainer.Controls.Add(Me.edTaglie)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnNuovo)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnElimina)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnSalva)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnEsci)
        Me.uiPanelProvaContainer.Size = New System.Drawing.Size(776, 424)
        '
        'grdGruppi
        '
        Me.grdGruppi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.grdGruppi.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.False
        Me.grdGruppi.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
        Me.grdGruppi.ColumnAutoResize = True
        Me.grdGruppi.GroupByBoxVisible = False
        Me.grdGruppi.Location = New System.Drawing.Point(12, 12)
        Me.grdGruppi.Name = "grdGruppi"
        Me.grdGruppi.Size = New System.Drawing.Size(300, 363)
        Me.grdGruppi.TabIndex = 0
        '
        'lblGruppo
        '
        Me.lblGruppo.AutoSize = True
        Me.lblGruppo.BackColor = System.Drawing.Color.Transparent
        Me.lblGruppo.Location = New System.Drawing.Point(330, 12)
        Me.lblGruppo.Name = "lblGruppo"
        Me.lblGruppo.Size = New System.Drawing.Size(300, 13)
        Me.lblGruppo.TabIndex = 1
        '
        'lblTaglie
        '
        Me.lblTaglie.AutoSize = True
        Me.lblTaglie.BackColor = System.Drawing.Color.Transparent
        Me.lblTaglie.Location = New System.Drawing.Point(330, 32)
        Me.lblTaglie.Name = "lblTaglie"
        Me.lblTaglie.Size = New System.Drawing.Size(300, 13)
        Me.lblTaglie.TabIndex = 2
        Me.lblTaglie.Text = "Taglie, una per riga, nell'ordine di stampa:"
        '
        'edTaglie
        '
        Me.edTaglie.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.edTaglie.AcceptsReturn = True
        Me.edTaglie.Multiline = True
        Me.edTaglie.Location = New System.Drawing.Point(330, 52)
        Me.edTaglie.Name = "edTaglie"
        Me.edTaglie.Size = New System.Drawing.Size(200, 323)
        Me.edTaglie.TabIndex = 3
        '
        'btnNuovo
        '
        Me.btnNuovo.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnNuovo.Location = New System.Drawing.Point(306, 387)
        Me.btnNuovo.Name = "btnNuovo"
        Me.btnNuovo.Size = New System.Drawing.Size(110, 25)
        Me.btnNuovo.TabIndex = 4
        Me.btnNuovo.Text = "Nuovo - F5"
        Me.btnNuovo.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnElimina
        '
        Me.btnElimina.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnElimina.Location = New System.Drawing.Point(422, 387)
        Me.btnElimina.Name = "btnElimina"
        Me.btnElimina.Size = New System.Drawing.Size(110, 25)
        Me.btnElimina.TabIndex = 5
        Me.btnElimina.Text = "Elimina - F8"
        Me.btnElimina.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnSalva
        '
        Me.btnSalva.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnSalva.Image = My.Resources.Resources.bottone_ok_24
        Me.btnSalva.Location = New System.Drawing.Point(538, 387)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Size = New System.Drawing.Size(110, 25)
        Me.btnSalva.TabIndex = 6
        Me.btnSalva.Text = "Salva - F10"
        Me.btnSalva.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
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
        'cmdNuovo
        '
        Me.cmdNuovo.Key = "Nuovo"
        Me.cmdNuovo.Name = "cmdNuovo"
        Me.cmdNuovo.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.cmdNuovo.Text = "Nuovo - F5"
        '
        'cmdElimina
        '
        Me.cmdElimina.Key = "Elimina"
        Me.cmdElimina.Name = "cmdElimina"
        Me.cmdElimina.Shortcut = System.Windows.Forms.Shortcut.F8
        Me.cmdElimina.Text = "Elimina - F8"
        '
        'cmdSalva
        '
        Me.cmdSalva.Key = "Salva"
        Me.cmdSalva.Name = "cmdSalva"
        Me.cmdSalva.Shortcut = System.Windows.Forms.Shortcut.F10
        Me.cmdSalva.Text = "Salva - F10"
        '
        'cmdEsci
        '
        Me.cmdEsci.Key = "Esci"
        Me.cmdEsci.Name = "cmdEsci"
        Me.cmdEsci.Shortcut = System.Windows.Forms.Shortcut.F4
        Me.cmdEsci.Text = "Esci - F4"
        '
        'viewGruppiTaglie
        '
        Me.Name = "viewGruppiTaglie"
        Me.Size = New System.Drawing.Size(784, 480)
        Me.Controls.SetChildIndex(Me.uiPanelProva, 0)
        CType(Me.grdGruppi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanelProvaContainer.ResumeLayout(False)
        Me.uiPanelProvaContainer.PerformLayout()
        Me.uiPanelProva.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdGruppi As Janus.Windows.GridEX.GridEX
    Friend WithEvents lblGruppo As System.Windows.Forms.Label
    Friend WithEvents lblTaglie As System.Windows.Forms.Label
    Friend WithEvents edTaglie As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents btnNuovo As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnElimina As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnSalva As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnEsci As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdNuovo As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdElimina As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdSalva As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdEsci As Janus.Windows.UI.CommandBars.UICommand
End Class
