<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class viewPreferenzePL
    Inherits DorvoRio.viewBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim UiComboBoxItem1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Dim UiComboBoxItem2 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Dim UiComboBoxItem3 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Dim UiComboBoxItem4 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton
        Me.btnOK = New Janus.Windows.EditControls.UIButton
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox
        Me.chkRigheParieDispari = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmbDimensioneFont = New Janus.Windows.EditControls.UIComboBox
        Me.Esci = New Janus.Windows.UI.CommandBars.UICommand("Esci")
        Me.Applica = New Janus.Windows.UI.CommandBars.UICommand("Applica")
        Me.chkVisualizzaFamiglia = New System.Windows.Forms.CheckBox
        Me.chkVisualizzaReparto = New System.Windows.Forms.CheckBox
        Me.chkVisualizzaGruppo = New System.Windows.Forms.CheckBox
        CType(Me.cmdViewManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TopRebar1.SuspendLayout()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdViewMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanelProva, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanelProva.SuspendLayout()
        Me.uiPanelProvaContainer.SuspendLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdViewManager
        '
        Me.cmdViewManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.Esci, Me.Applica})
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.DefaultPanelSettings.ActiveCaptionMode = Janus.Windows.UI.Dock.ActiveCaptionMode.Never
        Me.UiPanelManager1.DefaultPanelSettings.AutoHideButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.CaptionDoubleClickAction = Janus.Windows.UI.Dock.CaptionDoubleClickAction.AutoHide
        Me.UiPanelManager1.DefaultPanelSettings.CaptionStyle = Janus.Windows.UI.Dock.PanelCaptionStyle.VisualStudio
        Me.UiPanelManager1.DefaultPanelSettings.CloseButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseInvokeStyle
        Me.uiPanelProva.Id = New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelProva)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(778, 387), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'TopRebar1
        '
        Me.TopRebar1.Size = New System.Drawing.Size(784, 26)
        '
        'LeftRebar1
        '
        Me.LeftRebar1.Size = New System.Drawing.Size(0, 419)
        '
        'BottomRebar1
        '
        Me.BottomRebar1.Location = New System.Drawing.Point(0, 419)
        Me.BottomRebar1.Size = New System.Drawing.Size(784, 0)
        '
        'RightRebar1
        '
        Me.RightRebar1.Location = New System.Drawing.Point(784, 0)
        Me.RightRebar1.Size = New System.Drawing.Size(0, 419)
        '
        'cmdViewMain
        '
        Me.cmdViewMain.Size = New System.Drawing.Size(784, 26)
        '
        'uiPanelProva
        '
        Me.uiPanelProva.Size = New System.Drawing.Size(778, 387)
        Me.uiPanelProva.Text = "Impostazioni Packing List"
        '
        'uiPanelProvaContainer
        '
        Me.uiPanelProvaContainer.Controls.Add(Me.UiGroupBox1)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnAnnulla)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnOK)
        Me.uiPanelProvaContainer.Size = New System.Drawing.Size(776, 363)
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(655, 326)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(90, 23)
        Me.btnAnnulla.TabIndex = 4
        Me.btnAnnulla.Text = "Esci - F4"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(559, 326)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(90, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "Applica - F10"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox1.Controls.Add(Me.chkVisualizzaFamiglia)
        Me.UiGroupBox1.Controls.Add(Me.chkVisualizzaReparto)
        Me.UiGroupBox1.Controls.Add(Me.chkVisualizzaGruppo)
        Me.UiGroupBox1.Controls.Add(Me.chkRigheParieDispari)
        Me.UiGroupBox1.Controls.Add(Me.Label9)
        Me.UiGroupBox1.Controls.Add(Me.cmbDimensioneFont)
        Me.UiGroupBox1.Location = New System.Drawing.Point(15, 20)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(744, 290)
        Me.UiGroupBox1.TabIndex = 5
        '
        'chkRigheParieDispari
        '
        Me.chkRigheParieDispari.AutoSize = True
        Me.chkRigheParieDispari.BackColor = System.Drawing.Color.Transparent
        Me.chkRigheParieDispari.Location = New System.Drawing.Point(20, 20)
        Me.chkRigheParieDispari.Name = "chkRigheParieDispari"
        Me.chkRigheParieDispari.Size = New System.Drawing.Size(174, 17)
        Me.chkRigheParieDispari.TabIndex = 194
        Me.chkRigheParieDispari.Text = "Usa colori in righe pari e dispari"
        Me.chkRigheParieDispari.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(20, 50)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(133, 13)
        Me.Label9.TabIndex = 193
        Me.Label9.Text = "Dimensione Font in Storico"
        '
        'cmbDimensioneFont
        '
        UiComboBoxItem1.FormatStyle.Alpha = 0
        UiComboBoxItem1.IsSeparator = False
        UiComboBoxItem1.Text = "Piccolo"
        UiComboBoxItem1.Value = 9
        UiComboBoxItem2.FormatStyle.Alpha = 0
        UiComboBoxItem2.IsSeparator = False
        UiComboBoxItem2.Text = "Medio"
        UiComboBoxItem2.Value = 10
        UiComboBoxItem3.FormatStyle.Alpha = 0
        UiComboBoxItem3.IsSeparator = False
        UiComboBoxItem3.Text = "Grande"
        UiComboBoxItem3.Value = 12
        UiComboBoxItem4.FormatStyle.Alpha = 0
        UiComboBoxItem4.IsSeparator = False
        UiComboBoxItem4.Text = "+ Grande"
        UiComboBoxItem4.Value = 14
        Me.cmbDimensioneFont.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UiComboBoxItem1, UiComboBoxItem2, UiComboBoxItem3, UiComboBoxItem4})
        Me.cmbDimensioneFont.Location = New System.Drawing.Point(160, 50)
        Me.cmbDimensioneFont.Name = "cmbDimensioneFont"
        Me.cmbDimensioneFont.Size = New System.Drawing.Size(110, 21)
        Me.cmbDimensioneFont.TabIndex = 192
        Me.cmbDimensioneFont.Text = "UiComboBox1"
        '
        'Esci
        '
        Me.Esci.Key = "Esci"
        Me.Esci.Name = "Esci"
        Me.Esci.Shortcut = System.Windows.Forms.Shortcut.F4
        Me.Esci.Text = "Esci - F4"
        '
        'Applica
        '
        Me.Applica.Key = "Applica"
        Me.Applica.Name = "Applica"
        Me.Applica.Shortcut = System.Windows.Forms.Shortcut.F10
        Me.Applica.Text = "Applica - F10"
        '
        'chkVisualizzaFamiglia
        '
        Me.chkVisualizzaFamiglia.AutoSize = True
        Me.chkVisualizzaFamiglia.BackColor = System.Drawing.Color.Transparent
        Me.chkVisualizzaFamiglia.Location = New System.Drawing.Point(500, 65)
        Me.chkVisualizzaFamiglia.Name = "chkVisualizzaFamiglia"
        Me.chkVisualizzaFamiglia.Size = New System.Drawing.Size(112, 17)
        Me.chkVisualizzaFamiglia.TabIndex = 200
        Me.chkVisualizzaFamiglia.Text = "Visualizza Famiglia"
        Me.chkVisualizzaFamiglia.UseVisualStyleBackColor = False
        '
        'chkVisualizzaReparto
        '
        Me.chkVisualizzaReparto.AutoSize = True
        Me.chkVisualizzaReparto.BackColor = System.Drawing.Color.Transparent
        Me.chkVisualizzaReparto.Location = New System.Drawing.Point(500, 45)
        Me.chkVisualizzaReparto.Name = "chkVisualizzaReparto"
        Me.chkVisualizzaReparto.Size = New System.Drawing.Size(113, 17)
        Me.chkVisualizzaReparto.TabIndex = 199
        Me.chkVisualizzaReparto.Text = "Visualizza Reparto"
        Me.chkVisualizzaReparto.UseVisualStyleBackColor = False
        '
        'chkVisualizzaGruppo
        '
        Me.chkVisualizzaGruppo.AutoSize = True
        Me.chkVisualizzaGruppo.BackColor = System.Drawing.Color.Transparent
        Me.chkVisualizzaGruppo.Location = New System.Drawing.Point(500, 25)
        Me.chkVisualizzaGruppo.Name = "chkVisualizzaGruppo"
        Me.chkVisualizzaGruppo.Size = New System.Drawing.Size(109, 17)
        Me.chkVisualizzaGruppo.TabIndex = 198
        Me.chkVisualizzaGruppo.Text = "Visualizza Gruppo"
        Me.chkVisualizzaGruppo.UseVisualStyleBackColor = False
        '
        'viewPreferenzePL
        '
        Me.Name = "viewPreferenzePL"
        Me.Size = New System.Drawing.Size(784, 419)
        Me.Controls.SetChildIndex(Me.BottomRebar1, 0)
        Me.Controls.SetChildIndex(Me.RightRebar1, 0)
        Me.Controls.SetChildIndex(Me.LeftRebar1, 0)
        Me.Controls.SetChildIndex(Me.TopRebar1, 0)
        Me.Controls.SetChildIndex(Me.uiPanelProva, 0)
        CType(Me.cmdViewManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TopRebar1.ResumeLayout(False)
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdViewMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanelProva, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanelProva.ResumeLayout(False)
        Me.uiPanelProvaContainer.ResumeLayout(False)
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        Me.UiGroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Esci As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Applica As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents chkRigheParieDispari As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbDimensioneFont As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents chkVisualizzaFamiglia As System.Windows.Forms.CheckBox
    Friend WithEvents chkVisualizzaReparto As System.Windows.Forms.CheckBox
    Friend WithEvents chkVisualizzaGruppo As System.Windows.Forms.CheckBox
End Class
