<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class viewPreferenzeFatture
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
        Me.chkChiediNDocOrigine = New Janus.Windows.EditControls.UICheckBox()
        Me.chkStampaAlSalva = New Janus.Windows.EditControls.UICheckBox()
        Me.chkNote1InFattura = New Janus.Windows.EditControls.UICheckBox()
        Me.btnOK = New Janus.Windows.EditControls.UIButton()
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton()
        Me.cmdEsci = New Janus.Windows.UI.CommandBars.UICommand("Esci")
        Me.cmdApplica = New Janus.Windows.UI.CommandBars.UICommand("Applica")
        Me.uiPanelProva.SuspendLayout()
        Me.uiPanelProvaContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdViewManager
        '
        Me.cmdViewManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.cmdEsci, Me.cmdApplica})
        '
        'uiPanelProva
        '
        Me.uiPanelProva.Size = New System.Drawing.Size(778, 448)
        Me.uiPanelProva.Text = "Impostazioni Fatture"
        '
        'uiPanelProvaContainer
        '
        Me.uiPanelProvaContainer.Controls.Add(Me.chkChiediNDocOrigine)
        Me.uiPanelProvaContainer.Controls.Add(Me.chkStampaAlSalva)
        Me.uiPanelProvaContainer.Controls.Add(Me.chkNote1InFattura)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnOK)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnAnnulla)
        Me.uiPanelProvaContainer.Size = New System.Drawing.Size(776, 424)
        '
        'chkChiediNDocOrigine
        '
        Me.chkChiediNDocOrigine.Location = New System.Drawing.Point(20, 20)
        Me.chkChiediNDocOrigine.Name = "chkChiediNDocOrigine"
        Me.chkChiediNDocOrigine.Size = New System.Drawing.Size(400, 20)
        Me.chkChiediNDocOrigine.TabIndex = 0
        Me.chkChiediNDocOrigine.Text = "Chiedi il numero del documento di origine della fattura"
        Me.chkChiediNDocOrigine.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkStampaAlSalva
        '
        Me.chkStampaAlSalva.Location = New System.Drawing.Point(20, 45)
        Me.chkStampaAlSalva.Name = "chkStampaAlSalva"
        Me.chkStampaAlSalva.Size = New System.Drawing.Size(400, 20)
        Me.chkStampaAlSalva.TabIndex = 1
        Me.chkStampaAlSalva.Text = "Chiedi la stampa al salvataggio della fattura"
        Me.chkStampaAlSalva.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkNote1InFattura
        '
        Me.chkNote1InFattura.Location = New System.Drawing.Point(20, 70)
        Me.chkNote1InFattura.Name = "chkNote1InFattura"
        Me.chkNote1InFattura.Size = New System.Drawing.Size(400, 20)
        Me.chkNote1InFattura.TabIndex = 2
        Me.chkNote1InFattura.Text = "Stampa le note del cliente in fattura"
        Me.chkNote1InFattura.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(538, 387)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(110, 25)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "Applica - F10"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(654, 387)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(110, 25)
        Me.btnAnnulla.TabIndex = 4
        Me.btnAnnulla.Text = "Esci - F4"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdEsci
        '
        Me.cmdEsci.Key = "Esci"
        Me.cmdEsci.Name = "cmdEsci"
        Me.cmdEsci.Shortcut = System.Windows.Forms.Shortcut.F4
        Me.cmdEsci.Text = "Esci - F4"
        '
        'cmdApplica
        '
        Me.cmdApplica.Key = "Applica"
        Me.cmdApplica.Name = "cmdApplica"
        Me.cmdApplica.Shortcut = System.Windows.Forms.Shortcut.F10
        Me.cmdApplica.Text = "Applica - F10"
        '
        'viewPreferenzeFatture
        '
        Me.Name = "viewPreferenzeFatture"
        Me.Size = New System.Drawing.Size(784, 480)
        Me.Controls.SetChildIndex(Me.uiPanelProva, 0)
        Me.uiPanelProvaContainer.ResumeLayout(False)
        Me.uiPanelProvaContainer.PerformLayout()
        Me.uiPanelProva.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkChiediNDocOrigine As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkStampaAlSalva As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkNote1InFattura As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdEsci As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdApplica As Janus.Windows.UI.CommandBars.UICommand
End Class
