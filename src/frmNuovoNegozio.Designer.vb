<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNuovoNegozio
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
        Me.components = New System.ComponentModel.Container
        Dim cmbIDCliente_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim IDNegozioLabel As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNuovoNegozio))
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiPanel0 = New Janus.Windows.UI.Dock.UIPanel
        Me.uiPanel0Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.btnNuovoCliente = New Janus.Windows.EditControls.UIButton
        Me.gNegozio = New Janus.Windows.EditControls.UIGroupBox
        Me.edCodice = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbIDCliente = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.edPaese = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.edProvincia = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.edCAP = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.edCitta = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.edIndirizzo = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.edDescrizione = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnOK = New Janus.Windows.EditControls.UIButton
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton
        IDNegozioLabel = New System.Windows.Forms.Label
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanel0.SuspendLayout()
        Me.uiPanel0Container.SuspendLayout()
        CType(Me.gNegozio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gNegozio.SuspendLayout()
        CType(Me.cmbIDCliente, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'IDNegozioLabel
        '
        IDNegozioLabel.AutoSize = True
        IDNegozioLabel.BackColor = System.Drawing.Color.Transparent
        IDNegozioLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        IDNegozioLabel.Location = New System.Drawing.Point(8, 71)
        IDNegozioLabel.Name = "IDNegozioLabel"
        IDNegozioLabel.Size = New System.Drawing.Size(50, 13)
        IDNegozioLabel.TabIndex = 7
        IDNegozioLabel.Text = "Cliente:"
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.AllowPanelDrag = False
        Me.UiPanelManager1.AllowPanelDrop = False
        Me.UiPanelManager1.AllowPanelResize = False
        Me.UiPanelManager1.ContainerControl = Me
        Me.UiPanelManager1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        Me.uiPanel0.Id = New System.Guid("2fe40818-8f97-4d51-af29-ecbafdf97b5f")
        Me.UiPanelManager1.Panels.Add(Me.uiPanel0)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("2fe40818-8f97-4d51-af29-ecbafdf97b5f"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(429, 358), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("2fe40818-8f97-4d51-af29-ecbafdf97b5f"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiPanel0
        '
        Me.uiPanel0.CaptionVisible = Janus.Windows.UI.InheritableBoolean.False
        Me.uiPanel0.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.ControlContainer
        Me.uiPanel0.InnerContainer = Me.uiPanel0Container
        Me.uiPanel0.Location = New System.Drawing.Point(3, 3)
        Me.uiPanel0.Name = "uiPanel0"
        Me.uiPanel0.Size = New System.Drawing.Size(429, 358)
        Me.uiPanel0.TabIndex = 4
        Me.uiPanel0.Text = "Panel 0"
        '
        'uiPanel0Container
        '
        Me.uiPanel0Container.Controls.Add(Me.btnNuovoCliente)
        Me.uiPanel0Container.Controls.Add(Me.gNegozio)
        Me.uiPanel0Container.Controls.Add(Me.btnOK)
        Me.uiPanel0Container.Controls.Add(Me.btnAnnulla)
        Me.uiPanel0Container.Location = New System.Drawing.Point(1, 1)
        Me.uiPanel0Container.Name = "uiPanel0Container"
        Me.uiPanel0Container.Size = New System.Drawing.Size(427, 356)
        Me.uiPanel0Container.TabIndex = 0
        '
        'btnNuovoCliente
        '
        Me.btnNuovoCliente.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNuovoCliente.Image = My.Resources.Resources.Operatore_32
        Me.btnNuovoCliente.ImageSize = New System.Drawing.Size(24, 24)
        Me.btnNuovoCliente.Location = New System.Drawing.Point(8, 319)
        Me.btnNuovoCliente.Name = "btnNuovoCliente"
        Me.btnNuovoCliente.Size = New System.Drawing.Size(126, 23)
        Me.btnNuovoCliente.TabIndex = 2
        Me.btnNuovoCliente.Text = "Nuovo Cliente - F1"
        Me.btnNuovoCliente.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        '
        'gNegozio
        '
        Me.gNegozio.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gNegozio.BackColor = System.Drawing.Color.Transparent
        Me.gNegozio.Controls.Add(Me.edCodice)
        Me.gNegozio.Controls.Add(Me.Label1)
        Me.gNegozio.Controls.Add(Me.cmbIDCliente)
        Me.gNegozio.Controls.Add(IDNegozioLabel)
        Me.gNegozio.Controls.Add(Me.edPaese)
        Me.gNegozio.Controls.Add(Me.Label7)
        Me.gNegozio.Controls.Add(Me.edProvincia)
        Me.gNegozio.Controls.Add(Me.Label6)
        Me.gNegozio.Controls.Add(Me.edCAP)
        Me.gNegozio.Controls.Add(Me.Label5)
        Me.gNegozio.Controls.Add(Me.edCitta)
        Me.gNegozio.Controls.Add(Me.Label4)
        Me.gNegozio.Controls.Add(Me.edIndirizzo)
        Me.gNegozio.Controls.Add(Me.Label3)
        Me.gNegozio.Controls.Add(Me.edDescrizione)
        Me.gNegozio.Controls.Add(Me.Label2)
        Me.gNegozio.Location = New System.Drawing.Point(8, 8)
        Me.gNegozio.Name = "gNegozio"
        Me.gNegozio.Size = New System.Drawing.Size(411, 287)
        Me.gNegozio.TabIndex = 4
        Me.gNegozio.Text = "Dati Negozio"
        '
        'edCodice
        '
        Me.edCodice.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edCodice.BackColor = System.Drawing.Color.White
        Me.edCodice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edCodice.Location = New System.Drawing.Point(72, 31)
        Me.edCodice.MaxLength = 10
        Me.edCodice.Name = "edCodice"
        Me.edCodice.Size = New System.Drawing.Size(101, 20)
        Me.edCodice.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Codice:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbIDCliente
        '
        Me.cmbIDCliente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbIDCliente.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        cmbIDCliente_DesignTimeLayout.LayoutString = resources.GetString("cmbIDCliente_DesignTimeLayout.LayoutString")
        Me.cmbIDCliente.DesignTimeLayout = cmbIDCliente_DesignTimeLayout
        Me.cmbIDCliente.DisplayMember = "RagioneSociale"
        Me.cmbIDCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbIDCliente.Location = New System.Drawing.Point(72, 68)
        Me.cmbIDCliente.Name = "cmbIDCliente"
        Me.cmbIDCliente.SelectedIndex = -1
        Me.cmbIDCliente.SelectedItem = Nothing
        Me.cmbIDCliente.Size = New System.Drawing.Size(320, 20)
        Me.cmbIDCliente.TabIndex = 1
        Me.cmbIDCliente.ValueMember = "IDCliente"
        '
        'edPaese
        '
        Me.edPaese.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edPaese.BackColor = System.Drawing.Color.White
        Me.edPaese.Location = New System.Drawing.Point(72, 249)
        Me.edPaese.MaxLength = 50
        Me.edPaese.Name = "edPaese"
        Me.edPaese.Size = New System.Drawing.Size(320, 20)
        Me.edPaese.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 252)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Paese:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edProvincia
        '
        Me.edProvincia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edProvincia.BackColor = System.Drawing.Color.White
        Me.edProvincia.Location = New System.Drawing.Point(195, 220)
        Me.edProvincia.MaxLength = 20
        Me.edProvincia.Name = "edProvincia"
        Me.edProvincia.Size = New System.Drawing.Size(197, 20)
        Me.edProvincia.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(141, 223)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Provincia:"
        '
        'edCAP
        '
        Me.edCAP.BackColor = System.Drawing.Color.White
        Me.edCAP.Location = New System.Drawing.Point(72, 220)
        Me.edCAP.MaxLength = 20
        Me.edCAP.Name = "edCAP"
        Me.edCAP.Size = New System.Drawing.Size(54, 20)
        Me.edCAP.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 223)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "CAP:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edCitta
        '
        Me.edCitta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edCitta.BackColor = System.Drawing.Color.White
        Me.edCitta.Location = New System.Drawing.Point(72, 191)
        Me.edCitta.MaxLength = 50
        Me.edCitta.Name = "edCitta"
        Me.edCitta.Size = New System.Drawing.Size(320, 20)
        Me.edCitta.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 194)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Città:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edIndirizzo
        '
        Me.edIndirizzo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edIndirizzo.BackColor = System.Drawing.Color.White
        Me.edIndirizzo.Location = New System.Drawing.Point(72, 142)
        Me.edIndirizzo.MaxLength = 150
        Me.edIndirizzo.Multiline = True
        Me.edIndirizzo.Name = "edIndirizzo"
        Me.edIndirizzo.Size = New System.Drawing.Size(320, 41)
        Me.edIndirizzo.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 140)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Indirizzo:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edDescrizione
        '
        Me.edDescrizione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edDescrizione.BackColor = System.Drawing.Color.White
        Me.edDescrizione.Location = New System.Drawing.Point(72, 102)
        Me.edDescrizione.MaxLength = 150
        Me.edDescrizione.Multiline = True
        Me.edDescrizione.Name = "edDescrizione"
        Me.edDescrizione.Size = New System.Drawing.Size(320, 33)
        Me.edDescrizione.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 102)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Descrizione:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(215, 319)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK - F10"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(320, 319)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 23)
        Me.btnAnnulla.TabIndex = 1
        Me.btnAnnulla.Text = "Annulla - F4"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        '
        'frmNuovoNegozio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ClientSize = New System.Drawing.Size(435, 364)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiPanel0)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNuovoNegozio"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "DATI NUOVO NEGOZIO"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanel0.ResumeLayout(False)
        Me.uiPanel0Container.ResumeLayout(False)
        CType(Me.gNegozio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gNegozio.ResumeLayout(False)
        Me.gNegozio.PerformLayout()
        CType(Me.cmbIDCliente, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiPanel0 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel0Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents gNegozio As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents edPaese As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents edProvincia As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents edCAP As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents edCitta As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents edIndirizzo As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents edDescrizione As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbIDCliente As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents edCodice As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnNuovoCliente As Janus.Windows.EditControls.UIButton
End Class
