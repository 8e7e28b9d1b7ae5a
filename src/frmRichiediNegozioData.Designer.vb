<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRichiediNegozioData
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
        Me.components = New System.ComponentModel.Container()
        Dim IDNegozioLabel As System.Windows.Forms.Label
        Dim DataLabel As System.Windows.Forms.Label
        Dim OperatoreLabel As System.Windows.Forms.Label
        Dim cmbIDOperatore_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim ComponentResourceManager As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRichiediNegozioData))
        Dim cmbIDNegozio_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.eticTitolo = New System.Windows.Forms.Label()
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiPanelNuovo = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanelNuovoSCContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton()
        Me.gbDatiSC = New Janus.Windows.EditControls.UIGroupBox()
        Me.cmbIDOperatore = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.cmbIDNegozio = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.cmbData = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.btnOK = New Janus.Windows.EditControls.UIButton()
        Me.txtTitolo = New System.Windows.Forms.TextBox()
        IDNegozioLabel = New System.Windows.Forms.Label()
        DataLabel = New System.Windows.Forms.Label()
        OperatoreLabel = New System.Windows.Forms.Label()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanelNuovo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanelNuovo.SuspendLayout()
        Me.uiPanelNuovoSCContainer.SuspendLayout()
        CType(Me.gbDatiSC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDatiSC.SuspendLayout()
        CType(Me.cmbIDOperatore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbIDNegozio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'IDNegozioLabel
        '
        IDNegozioLabel.AutoSize = True
        IDNegozioLabel.BackColor = System.Drawing.Color.Transparent
        IDNegozioLabel.Location = New System.Drawing.Point(8, 33)
        IDNegozioLabel.Name = "IDNegozioLabel"
        IDNegozioLabel.Size = New System.Drawing.Size(49, 13)
        IDNegozioLabel.TabIndex = 24
        IDNegozioLabel.Text = "Negozio:"
        '
        'DataLabel
        '
        DataLabel.AutoSize = True
        DataLabel.BackColor = System.Drawing.Color.Transparent
        DataLabel.Location = New System.Drawing.Point(8, 76)
        DataLabel.Name = "DataLabel"
        DataLabel.Size = New System.Drawing.Size(34, 13)
        DataLabel.TabIndex = 32
        DataLabel.Text = "Data:"
        '
        'OperatoreLabel
        '
        OperatoreLabel.AutoSize = True
        OperatoreLabel.BackColor = System.Drawing.Color.Transparent
        OperatoreLabel.Location = New System.Drawing.Point(1, 124)
        OperatoreLabel.Name = "OperatoreLabel"
        OperatoreLabel.Size = New System.Drawing.Size(61, 13)
        OperatoreLabel.TabIndex = 33
        OperatoreLabel.Text = "Operatore:"
        '
        'eticTitolo
        '
        Me.eticTitolo.AutoSize = True
        Me.eticTitolo.BackColor = System.Drawing.Color.Transparent
        Me.eticTitolo.Location = New System.Drawing.Point(5, 175)
        Me.eticTitolo.Name = "eticTitolo"
        Me.eticTitolo.Size = New System.Drawing.Size(37, 13)
        Me.eticTitolo.TabIndex = 35
        Me.eticTitolo.Text = "Titolo:"
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.AllowPanelDrag = False
        Me.UiPanelManager1.AllowPanelDrop = False
        Me.UiPanelManager1.AllowPanelResize = False
        Me.UiPanelManager1.ContainerControl = Me
        Me.uiPanelNuovo.Id = New System.Guid("8a2f968f-8b25-4afa-8eb4-6bcf773e912d")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelNuovo)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("8a2f968f-8b25-4afa-8eb4-6bcf773e912d"), CType(4, Janus.Windows.UI.Dock.PanelDockStyle), New System.Drawing.Size(413, 275), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("8a2f968f-8b25-4afa-8eb4-6bcf773e912d"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiPanelNuovo
        '
        Me.uiPanelNuovo.AllowPanelDrag = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanelNuovo.AllowPanelDrop = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanelNuovo.AutoHideButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanelNuovo.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[False]
        Me.uiPanelNuovo.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanelNuovo.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanelNuovo.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormatStyle
        Me.uiPanelNuovo.InnerContainer = Me.uiPanelNuovoSCContainer
        Me.uiPanelNuovo.Location = New System.Drawing.Point(3, 3)
        Me.uiPanelNuovo.Name = "uiPanelNuovo"
        Me.uiPanelNuovo.Size = New System.Drawing.Size(413, 275)
        Me.uiPanelNuovo.TabIndex = 4
        Me.uiPanelNuovo.Text = "NUOVO SCONTRINO"
        '
        'uiPanelNuovoSCContainer
        '
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.btnAnnulla)
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.gbDatiSC)
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.btnOK)
        Me.uiPanelNuovoSCContainer.Location = New System.Drawing.Point(1, 1)
        Me.uiPanelNuovoSCContainer.Name = "uiPanelNuovoSCContainer"
        Me.uiPanelNuovoSCContainer.Size = New System.Drawing.Size(411, 273)
        Me.uiPanelNuovoSCContainer.TabIndex = 0
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = Global.DorvoRio.My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(309, 235)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.btnAnnulla.TabIndex = 1
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'gbDatiSC
        '
        Me.gbDatiSC.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbDatiSC.BackColor = System.Drawing.Color.Transparent
        Me.gbDatiSC.Controls.Add(Me.txtTitolo)
        Me.gbDatiSC.Controls.Add(Me.eticTitolo)
        Me.gbDatiSC.Controls.Add(Me.cmbIDOperatore)
        Me.gbDatiSC.Controls.Add(OperatoreLabel)
        Me.gbDatiSC.Controls.Add(Me.cmbIDNegozio)
        Me.gbDatiSC.Controls.Add(Me.cmbData)
        Me.gbDatiSC.Controls.Add(DataLabel)
        Me.gbDatiSC.Controls.Add(IDNegozioLabel)
        Me.gbDatiSC.Location = New System.Drawing.Point(8, 17)
        Me.gbDatiSC.Name = "gbDatiSC"
        Me.gbDatiSC.Size = New System.Drawing.Size(385, 203)
        Me.gbDatiSC.TabIndex = 4
        Me.gbDatiSC.Text = "Dati Scontrino"
        '
        'cmbIDOperatore
        '
        Me.cmbIDOperatore.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        cmbIDOperatore_DesignTimeLayout.LayoutString = ComponentResourceManager.GetString("cmbIDOperatore_DesignTimeLayout.LayoutString")
        Me.cmbIDOperatore.DesignTimeLayout = cmbIDOperatore_DesignTimeLayout
        Me.cmbIDOperatore.DisplayMember = "Nome"
        Me.cmbIDOperatore.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbIDOperatore.Location = New System.Drawing.Point(64, 120)
        Me.cmbIDOperatore.Name = "cmbIDOperatore"
        Me.cmbIDOperatore.SelectedIndex = -1
        Me.cmbIDOperatore.SelectedItem = Nothing
        Me.cmbIDOperatore.Size = New System.Drawing.Size(310, 23)
        Me.cmbIDOperatore.TabIndex = 34
        Me.cmbIDOperatore.ValueMember = "ID"
        '
        'cmbIDNegozio
        '
        Me.cmbIDNegozio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbIDNegozio.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        cmbIDNegozio_DesignTimeLayout.LayoutString = ComponentResourceManager.GetString("cmbIDNegozio_DesignTimeLayout.LayoutString")
        Me.cmbIDNegozio.DesignTimeLayout = cmbIDNegozio_DesignTimeLayout
        Me.cmbIDNegozio.DisplayMember = "Descrizione"
        Me.cmbIDNegozio.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbIDNegozio.Location = New System.Drawing.Point(64, 29)
        Me.cmbIDNegozio.Name = "cmbIDNegozio"
        Me.cmbIDNegozio.SelectedIndex = -1
        Me.cmbIDNegozio.SelectedItem = Nothing
        Me.cmbIDNegozio.Size = New System.Drawing.Size(310, 23)
        Me.cmbIDNegozio.TabIndex = 0
        Me.cmbIDNegozio.ValueMember = "Negozio"
        '
        'cmbData
        '
        Me.cmbData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbData.BorderStyle = CType(5, Janus.Windows.CalendarCombo.BorderStyle)
        Me.cmbData.DateFormat = CType(0, Janus.Windows.CalendarCombo.DateFormat)
        Me.cmbData.DropDownCalendar.FirstMonth = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.cmbData.DropDownCalendar.Name = ""
        Me.cmbData.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbData.Location = New System.Drawing.Point(171, 74)
        Me.cmbData.Name = "cmbData"
        Me.cmbData.Size = New System.Drawing.Size(203, 23)
        Me.cmbData.TabIndex = 1
        Me.cmbData.TodayButtonText = "Oggi"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = Global.DorvoRio.My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(228, 235)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'txtTitolo
        '
        Me.txtTitolo.Location = New System.Drawing.Point(65, 170)
        Me.txtTitolo.Name = "txtTitolo"
        Me.txtTitolo.Size = New System.Drawing.Size(305, 21)
        Me.txtTitolo.TabIndex = 36
        '
        'frmRichiediNegozioData
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(419, 281)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiPanelNuovo)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRichiediNegozioData"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Nuovo "
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanelNuovo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanelNuovo.ResumeLayout(False)
        Me.uiPanelNuovoSCContainer.ResumeLayout(False)
        CType(Me.gbDatiSC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDatiSC.ResumeLayout(False)
        Me.gbDatiSC.PerformLayout()
        CType(Me.cmbIDOperatore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbIDNegozio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiPanelNuovo As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanelNuovoSCContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents gbDatiSC As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents cmbData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmbIDNegozio As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents cmbIDOperatore As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents eticTitolo As System.Windows.Forms.Label
    Friend WithEvents txtTitolo As System.Windows.Forms.TextBox
End Class
