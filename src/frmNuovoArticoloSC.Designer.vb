<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNuovoArticoloSC
    Inherits System.Windows.Forms.Form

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
        Me.components = New System.ComponentModel.Container()
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.ArticoloPanel = New Janus.Windows.UI.Dock.UIPanel()
        Me.ArticoloContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.gbArticolo = New Janus.Windows.EditControls.UIGroupBox()
        Me.edBarcode = New Janus.Windows.GridEX.EditControls.MaskedEditBox()
        Me.cmbColore = New Janus.Windows.EditControls.UIComboBox()
        Me.cmbTaglia = New Janus.Windows.EditControls.UIComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblDescrizione = New System.Windows.Forms.Label()
        Me.edDescrizione = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.lblArticolo = New System.Windows.Forms.Label()
        Me.edArticolo = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.lblColore = New System.Windows.Forms.Label()
        Me.lblTaglia = New System.Windows.Forms.Label()
        Me.btnOK = New Janus.Windows.EditControls.UIButton()
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArticoloPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ArticoloPanel.SuspendLayout()
        Me.ArticoloContainer.SuspendLayout()
        CType(Me.gbArticolo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbArticolo.SuspendLayout()
        Me.SuspendLayout()
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.UiPanelManager1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        Me.ArticoloPanel.Id = New System.Guid("0036dd1c-afeb-46e4-b7ea-6cadd3565887")
        Me.UiPanelManager1.Panels.Add(Me.ArticoloPanel)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("0036dd1c-afeb-46e4-b7ea-6cadd3565887"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(486, 316), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("0036dd1c-afeb-46e4-b7ea-6cadd3565887"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'ArticoloPanel
        '
        Me.ArticoloPanel.AutoHideButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.ArticoloPanel.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        Me.ArticoloPanel.CaptionStyle = Janus.Windows.UI.Dock.PanelCaptionStyle.Light
        Me.ArticoloPanel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.ArticoloPanel.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.ArticoloPanel.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormatStyle
        Me.ArticoloPanel.InnerContainer = Me.ArticoloContainer
        Me.ArticoloPanel.Location = New System.Drawing.Point(3, 3)
        Me.ArticoloPanel.Name = "ArticoloPanel"
        Me.ArticoloPanel.Size = New System.Drawing.Size(486, 316)
        Me.ArticoloPanel.TabIndex = 4
        Me.ArticoloPanel.Text = "DATI NUOVO ARTICOLO"
        '
        'ArticoloContainer
        '
        Me.ArticoloContainer.Controls.Add(Me.gbArticolo)
        Me.ArticoloContainer.Controls.Add(Me.btnOK)
        Me.ArticoloContainer.Controls.Add(Me.btnAnnulla)
        Me.ArticoloContainer.Location = New System.Drawing.Point(1, 1)
        Me.ArticoloContainer.Name = "ArticoloContainer"
        Me.ArticoloContainer.Size = New System.Drawing.Size(484, 314)
        Me.ArticoloContainer.TabIndex = 0
        '
        'gbArticolo
        '
        Me.gbArticolo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gbArticolo.BackColor = System.Drawing.Color.Transparent
        Me.gbArticolo.Controls.Add(Me.edBarcode)
        Me.gbArticolo.Controls.Add(Me.cmbColore)
        Me.gbArticolo.Controls.Add(Me.cmbTaglia)
        Me.gbArticolo.Controls.Add(Me.Label1)
        Me.gbArticolo.Controls.Add(Me.lblDescrizione)
        Me.gbArticolo.Controls.Add(Me.edDescrizione)
        Me.gbArticolo.Controls.Add(Me.lblArticolo)
        Me.gbArticolo.Controls.Add(Me.edArticolo)
        Me.gbArticolo.Controls.Add(Me.lblColore)
        Me.gbArticolo.Controls.Add(Me.lblTaglia)
        Me.gbArticolo.Location = New System.Drawing.Point(18, 13)
        Me.gbArticolo.Name = "gbArticolo"
        Me.gbArticolo.Size = New System.Drawing.Size(449, 241)
        Me.gbArticolo.TabIndex = 24
        Me.gbArticolo.Text = "Dati Articolo (come da etichetta Elverix)"
        '
        'edBarcode
        '
        Me.edBarcode.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.edBarcode.Location = New System.Drawing.Point(110, 30)
        Me.edBarcode.Mask = "0000000000000"
        Me.edBarcode.MaxLength = 13
        Me.edBarcode.Name = "edBarcode"
        Me.edBarcode.Numeric = True
        Me.edBarcode.ReadOnly = True
        Me.edBarcode.Size = New System.Drawing.Size(310, 23)
        Me.edBarcode.TabIndex = 34
        Me.edBarcode.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        '
        'cmbColore
        '
        Me.cmbColore.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbColore.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbColore.Location = New System.Drawing.Point(111, 154)
        Me.cmbColore.Name = "cmbColore"
        Me.cmbColore.Size = New System.Drawing.Size(310, 27)
        Me.cmbColore.TabIndex = 33
        Me.cmbColore.TextAlignment = Janus.Windows.EditControls.TextAlignment.Far
        '
        'cmbTaglia
        '
        Me.cmbTaglia.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbTaglia.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTaglia.Location = New System.Drawing.Point(111, 113)
        Me.cmbTaglia.Name = "cmbTaglia"
        Me.cmbTaglia.Size = New System.Drawing.Size(310, 27)
        Me.cmbTaglia.TabIndex = 32
        Me.cmbTaglia.TextAlignment = Janus.Windows.EditControls.TextAlignment.Far
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(24, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "Barcode"
        '
        'lblDescrizione
        '
        Me.lblDescrizione.AutoSize = True
        Me.lblDescrizione.BackColor = System.Drawing.Color.Transparent
        Me.lblDescrizione.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescrizione.Location = New System.Drawing.Point(24, 198)
        Me.lblDescrizione.Name = "lblDescrizione"
        Me.lblDescrizione.Size = New System.Drawing.Size(72, 13)
        Me.lblDescrizione.TabIndex = 23
        Me.lblDescrizione.Text = "Descrizione"
        '
        'edDescrizione
        '
        Me.edDescrizione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edDescrizione.BackColor = System.Drawing.Color.White
        Me.edDescrizione.ButtonFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edDescrizione.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.edDescrizione.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edDescrizione.Location = New System.Drawing.Point(111, 195)
        Me.edDescrizione.MaxLength = 100
        Me.edDescrizione.Multiline = True
        Me.edDescrizione.Name = "edDescrizione"
        Me.edDescrizione.ReadOnly = True
        Me.edDescrizione.Size = New System.Drawing.Size(310, 23)
        Me.edDescrizione.TabIndex = 4
        Me.edDescrizione.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        '
        'lblArticolo
        '
        Me.lblArticolo.AutoSize = True
        Me.lblArticolo.BackColor = System.Drawing.Color.Transparent
        Me.lblArticolo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblArticolo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArticolo.Location = New System.Drawing.Point(24, 78)
        Me.lblArticolo.Name = "lblArticolo"
        Me.lblArticolo.Size = New System.Drawing.Size(51, 13)
        Me.lblArticolo.TabIndex = 17
        Me.lblArticolo.Text = "Articolo"
        '
        'edArticolo
        '
        Me.edArticolo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edArticolo.BackColor = System.Drawing.Color.White
        Me.edArticolo.ButtonFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edArticolo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.edArticolo.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edArticolo.Location = New System.Drawing.Point(111, 72)
        Me.edArticolo.MaxLength = 12
        Me.edArticolo.Name = "edArticolo"
        Me.edArticolo.ReadOnly = True
        Me.edArticolo.Size = New System.Drawing.Size(310, 27)
        Me.edArticolo.TabIndex = 1
        Me.edArticolo.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        '
        'lblColore
        '
        Me.lblColore.AutoSize = True
        Me.lblColore.BackColor = System.Drawing.Color.Transparent
        Me.lblColore.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColore.Location = New System.Drawing.Point(24, 158)
        Me.lblColore.Name = "lblColore"
        Me.lblColore.Size = New System.Drawing.Size(43, 13)
        Me.lblColore.TabIndex = 21
        Me.lblColore.Text = "Colore"
        '
        'lblTaglia
        '
        Me.lblTaglia.AutoSize = True
        Me.lblTaglia.BackColor = System.Drawing.Color.Transparent
        Me.lblTaglia.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaglia.Location = New System.Drawing.Point(24, 118)
        Me.lblTaglia.Name = "lblTaglia"
        Me.lblTaglia.Size = New System.Drawing.Size(41, 13)
        Me.lblTaglia.TabIndex = 19
        Me.lblTaglia.Text = "Taglia"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = Global.DorvoRio.My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(250, 270)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = Global.DorvoRio.My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(355, 270)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 23)
        Me.btnAnnulla.TabIndex = 1
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'frmNuovoArticoloSC
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(492, 322)
        Me.ControlBox = False
        Me.Controls.Add(Me.ArticoloPanel)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNuovoArticoloSC"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "DATI NUOVO ARTICOLO"
        Me.TopMost = True
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArticoloPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ArticoloPanel.ResumeLayout(False)
        Me.ArticoloContainer.ResumeLayout(False)
        CType(Me.gbArticolo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbArticolo.ResumeLayout(False)
        Me.gbArticolo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents ArticoloPanel As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents ArticoloContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents edArticolo As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents gbArticolo As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents lblArticolo As System.Windows.Forms.Label
    Friend WithEvents lblColore As System.Windows.Forms.Label
    Friend WithEvents lblTaglia As System.Windows.Forms.Label
    Friend WithEvents lblDescrizione As System.Windows.Forms.Label
    Friend WithEvents edDescrizione As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbTaglia As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbColore As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents edBarcode As Janus.Windows.GridEX.EditControls.MaskedEditBox
End Class
