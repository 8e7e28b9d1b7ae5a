<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNuovoInventario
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim IDNegozioLabel As System.Windows.Forms.Label
        Dim DataLabel As System.Windows.Forms.Label
        Dim Label1 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiPanelNuovo = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanelNuovoSCContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton()
        Me.gbNuovoInventario = New Janus.Windows.EditControls.UIGroupBox()
        Me.txtNumeroInventario = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtIDNegozio = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtNote = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.cmbData = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.btnOK = New Janus.Windows.EditControls.UIButton()
        IDNegozioLabel = New System.Windows.Forms.Label()
        DataLabel = New System.Windows.Forms.Label()
        Label1 = New System.Windows.Forms.Label()
        Label2 = New System.Windows.Forms.Label()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanelNuovo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanelNuovo.SuspendLayout()
        Me.uiPanelNuovoSCContainer.SuspendLayout()
        CType(Me.gbNuovoInventario, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbNuovoInventario.SuspendLayout()
        Me.SuspendLayout()
        '
        'IDNegozioLabel
        '
        IDNegozioLabel.AutoSize = True
        IDNegozioLabel.BackColor = System.Drawing.Color.Transparent
        IDNegozioLabel.Location = New System.Drawing.Point(7, 37)
        IDNegozioLabel.Name = "IDNegozioLabel"
        IDNegozioLabel.Size = New System.Drawing.Size(49, 13)
        IDNegozioLabel.TabIndex = 24
        IDNegozioLabel.Text = "Negozio:"
        '
        'DataLabel
        '
        DataLabel.AutoSize = True
        DataLabel.BackColor = System.Drawing.Color.Transparent
        DataLabel.Location = New System.Drawing.Point(6, 84)
        DataLabel.Name = "DataLabel"
        DataLabel.Size = New System.Drawing.Size(34, 13)
        DataLabel.TabIndex = 32
        DataLabel.Text = "Data:"
        '
        'Label1
        '
        Label1.AutoSize = True
        Label1.BackColor = System.Drawing.Color.Transparent
        Label1.Location = New System.Drawing.Point(7, 125)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(34, 13)
        Label1.TabIndex = 34
        Label1.Text = "Note:"
        '
        'Label2
        '
        Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Label2.AutoSize = True
        Label2.BackColor = System.Drawing.Color.Transparent
        Label2.Location = New System.Drawing.Point(236, 83)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(23, 13)
        Label2.TabIndex = 37
        Label2.Text = "N°:"
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.AllowPanelDrag = False
        Me.UiPanelManager1.AllowPanelDrop = False
        Me.UiPanelManager1.AllowPanelResize = False
        Me.UiPanelManager1.ContainerControl = Me
        '
        'uiPanelNuovo
        '
        Me.uiPanelNuovo.Id = New System.Guid("8a2f968f-8b25-4afa-8eb4-6bcf773e912d")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelNuovo)
        '
        'Design Time Panel Info:
        '
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("8a2f968f-8b25-4afa-8eb4-6bcf773e912d"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(432, 301), True)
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
        Me.uiPanelNuovo.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.Flat
        Me.uiPanelNuovo.InnerContainer = Me.uiPanelNuovoSCContainer
        Me.uiPanelNuovo.Location = New System.Drawing.Point(3, 3)
        Me.uiPanelNuovo.Name = "uiPanelNuovo"
        Me.uiPanelNuovo.Size = New System.Drawing.Size(432, 301)
        Me.uiPanelNuovo.TabIndex = 4
        Me.uiPanelNuovo.Text = "NUOVO SCONTRINO"
        '
        'uiPanelNuovoSCContainer
        '
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.btnAnnulla)
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.gbNuovoInventario)
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.btnOK)
        Me.uiPanelNuovoSCContainer.Location = New System.Drawing.Point(1, 1)
        Me.uiPanelNuovoSCContainer.Name = "uiPanelNuovoSCContainer"
        Me.uiPanelNuovoSCContainer.Size = New System.Drawing.Size(430, 299)
        Me.uiPanelNuovoSCContainer.TabIndex = 0
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(328, 268)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.btnAnnulla.TabIndex = 5
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'gbNuovoInventario
        '
        Me.gbNuovoInventario.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbNuovoInventario.BackColor = System.Drawing.Color.Transparent
        Me.gbNuovoInventario.Controls.Add(Me.txtNumeroInventario)
        Me.gbNuovoInventario.Controls.Add(Label2)
        Me.gbNuovoInventario.Controls.Add(Me.txtIDNegozio)
        Me.gbNuovoInventario.Controls.Add(Me.txtNote)
        Me.gbNuovoInventario.Controls.Add(Label1)
        Me.gbNuovoInventario.Controls.Add(Me.cmbData)
        Me.gbNuovoInventario.Controls.Add(DataLabel)
        Me.gbNuovoInventario.Controls.Add(IDNegozioLabel)
        Me.gbNuovoInventario.Location = New System.Drawing.Point(21, 17)
        Me.gbNuovoInventario.Name = "gbNuovoInventario"
        Me.gbNuovoInventario.Size = New System.Drawing.Size(382, 245)
        Me.gbNuovoInventario.TabIndex = 4
        Me.gbNuovoInventario.Text = "Dati nuovo inventario"
        '
        'txtNumeroInventario
        '
        Me.txtNumeroInventario.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNumeroInventario.Location = New System.Drawing.Point(263, 79)
        Me.txtNumeroInventario.Name = "txtNumeroInventario"
        Me.txtNumeroInventario.ReadOnly = True
        Me.txtNumeroInventario.Size = New System.Drawing.Size(98, 21)
        Me.txtNumeroInventario.TabIndex = 2
        '
        'txtIDNegozio
        '
        Me.txtIDNegozio.Location = New System.Drawing.Point(54, 33)
        Me.txtIDNegozio.Name = "txtIDNegozio"
        Me.txtIDNegozio.ReadOnly = True
        Me.txtIDNegozio.Size = New System.Drawing.Size(307, 21)
        Me.txtIDNegozio.TabIndex = 0
        '
        'txtNote
        '
        Me.txtNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNote.Location = New System.Drawing.Point(54, 125)
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.txtNote.Size = New System.Drawing.Size(307, 96)
        Me.txtNote.TabIndex = 3
        '
        'cmbData
        '
        Me.cmbData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbData.BorderStyle = Janus.Windows.CalendarCombo.BorderStyle.UI
        Me.cmbData.DateFormat = Janus.Windows.CalendarCombo.DateFormat.ShortDate
        Me.cmbData.DropDownCalendar.FirstMonth = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.cmbData.Location = New System.Drawing.Point(54, 79)
        Me.cmbData.Name = "cmbData"
        Me.cmbData.Size = New System.Drawing.Size(176, 21)
        Me.cmbData.TabIndex = 1
        Me.cmbData.TodayButtonText = "Oggi"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(247, 268)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'frmNuovoInventario
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(438, 307)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiPanelNuovo)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNuovoInventario"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Nuovo "
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanelNuovo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanelNuovo.ResumeLayout(False)
        Me.uiPanelNuovoSCContainer.ResumeLayout(False)
        CType(Me.gbNuovoInventario, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbNuovoInventario.ResumeLayout(False)
        Me.gbNuovoInventario.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiPanelNuovo As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanelNuovoSCContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents gbNuovoInventario As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents cmbData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents txtNumeroInventario As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents txtIDNegozio As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents txtNote As Janus.Windows.GridEX.EditControls.EditBox
End Class
