<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStampaBolla
    Inherits System.Windows.Forms.Form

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
        Me.components = New System.ComponentModel.Container()
        Dim cmbNegozioDestinazione_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStampaBolla))
        Dim cmbNumero_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim cmbNegozioMittente_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim UiComboBoxItem1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem2 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem3 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmbNegozioDestinazione = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbNumero = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.cmbNegozioMittente = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbOrdinamento = New Janus.Windows.EditControls.UIComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.optStampaArticolo = New Janus.Windows.EditControls.UIRadioButton()
        Me.optStampaTagliaColore = New Janus.Windows.EditControls.UIRadioButton()
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton()
        Me.btnOK = New Janus.Windows.EditControls.UIButton()
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiMainPanel = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiMainPanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.GroupBox1.SuspendLayout()
        CType(Me.cmbNegozioDestinazione, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbNumero, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbNegozioMittente, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiMainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiMainPanel.SuspendLayout()
        Me.uiMainPanelContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.cmbNegozioDestinazione)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cmbNumero)
        Me.GroupBox1.Controls.Add(Me.cmbNegozioMittente)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(606, 224)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Seleziona i dati della bolla da stampare"
        '
        'cmbNegozioDestinazione
        '
        cmbNegozioDestinazione_DesignTimeLayout.LayoutString = resources.GetString("cmbNegozioDestinazione_DesignTimeLayout.LayoutString")
        Me.cmbNegozioDestinazione.DesignTimeLayout = cmbNegozioDestinazione_DesignTimeLayout
        Me.cmbNegozioDestinazione.DisplayMember = "Destinazione"
        Me.cmbNegozioDestinazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNegozioDestinazione.Location = New System.Drawing.Point(24, 108)
        Me.cmbNegozioDestinazione.Name = "cmbNegozioDestinazione"
        Me.cmbNegozioDestinazione.SelectedIndex = -1
        Me.cmbNegozioDestinazione.SelectedItem = Nothing
        Me.cmbNegozioDestinazione.Size = New System.Drawing.Size(548, 21)
        Me.cmbNegozioDestinazione.TabIndex = 14
        Me.cmbNegozioDestinazione.ValueMember = "IDNegozioDestinazione"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(21, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Destinatario"
        '
        'cmbNumero
        '
        Me.cmbNumero.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        cmbNumero_DesignTimeLayout.LayoutString = resources.GetString("cmbNumero_DesignTimeLayout.LayoutString")
        Me.cmbNumero.DesignTimeLayout = cmbNumero_DesignTimeLayout
        Me.cmbNumero.DisplayMember = "Trasferimento"
        Me.cmbNumero.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNumero.Location = New System.Drawing.Point(24, 165)
        Me.cmbNumero.Name = "cmbNumero"
        Me.cmbNumero.SelectedIndex = -1
        Me.cmbNumero.SelectedItem = Nothing
        Me.cmbNumero.Size = New System.Drawing.Size(548, 21)
        Me.cmbNumero.TabIndex = 12
        Me.cmbNumero.ValueMember = "IDBolla"
        '
        'cmbNegozioMittente
        '
        cmbNegozioMittente_DesignTimeLayout.LayoutString = resources.GetString("cmbNegozioMittente_DesignTimeLayout.LayoutString")
        Me.cmbNegozioMittente.DesignTimeLayout = cmbNegozioMittente_DesignTimeLayout
        Me.cmbNegozioMittente.DisplayMember = "idnegozio"
        Me.cmbNegozioMittente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNegozioMittente.Location = New System.Drawing.Point(24, 51)
        Me.cmbNegozioMittente.Name = "cmbNegozioMittente"
        Me.cmbNegozioMittente.SelectedIndex = -1
        Me.cmbNegozioMittente.SelectedItem = Nothing
        Me.cmbNegozioMittente.Size = New System.Drawing.Size(548, 21)
        Me.cmbNegozioMittente.TabIndex = 11
        Me.cmbNegozioMittente.ValueMember = "IDNegozio"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Negozio origine"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(21, 149)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(97, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Bolla / Destinatario"
        '
        'cmbOrdinamento
        '
        Me.cmbOrdinamento.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        UiComboBoxItem1.FormatStyle.Alpha = 0
        UiComboBoxItem1.IsSeparator = False
        UiComboBoxItem1.Text = "Codice Articolo"
        UiComboBoxItem1.Value = "Articolo, Taglia, Colore, Descrizione"
        UiComboBoxItem2.FormatStyle.Alpha = 0
        UiComboBoxItem2.IsSeparator = False
        UiComboBoxItem2.Text = "Descrizione Articolo"
        UiComboBoxItem2.Value = "Descrizione, Articolo, Taglia, Colore"
        UiComboBoxItem3.FormatStyle.Alpha = 0
        UiComboBoxItem3.IsSeparator = False
        UiComboBoxItem3.Text = "Ordine di inserimento"
        UiComboBoxItem3.Value = "Riga"
        Me.cmbOrdinamento.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UiComboBoxItem1, UiComboBoxItem2, UiComboBoxItem3})
        Me.cmbOrdinamento.Location = New System.Drawing.Point(425, 44)
        Me.cmbOrdinamento.Name = "cmbOrdinamento"
        Me.cmbOrdinamento.Size = New System.Drawing.Size(162, 20)
        Me.cmbOrdinamento.TabIndex = 14
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(422, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Ordinato per"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.cmbOrdinamento)
        Me.GroupBox2.Controls.Add(Me.optStampaArticolo)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.optStampaTagliaColore)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 251)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(608, 120)
        Me.GroupBox2.TabIndex = 27
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Seleziona il tipo di stampa "
        '
        'optStampaArticolo
        '
        Me.optStampaArticolo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.optStampaArticolo.Checked = True
        Me.optStampaArticolo.Image = Global.DorvoRio.My.Resources.Resources.Articoli_32
        Me.optStampaArticolo.ImageSize = New System.Drawing.Size(32, 32)
        Me.optStampaArticolo.Location = New System.Drawing.Point(49, 30)
        Me.optStampaArticolo.Name = "optStampaArticolo"
        Me.optStampaArticolo.Size = New System.Drawing.Size(147, 51)
        Me.optStampaArticolo.TabIndex = 32
        Me.optStampaArticolo.TabStop = True
        Me.optStampaArticolo.Text = "Per &Articolo"
        Me.optStampaArticolo.TextAlignment = Janus.Windows.EditControls.TextAlignment.Center
        Me.optStampaArticolo.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'optStampaTagliaColore
        '
        Me.optStampaTagliaColore.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optStampaTagliaColore.Image = Global.DorvoRio.My.Resources.Resources.TaglieColori_32
        Me.optStampaTagliaColore.ImageSize = New System.Drawing.Size(32, 32)
        Me.optStampaTagliaColore.Location = New System.Drawing.Point(221, 29)
        Me.optStampaTagliaColore.Name = "optStampaTagliaColore"
        Me.optStampaTagliaColore.Size = New System.Drawing.Size(147, 51)
        Me.optStampaTagliaColore.TabIndex = 31
        Me.optStampaTagliaColore.Text = "Per &Taglia/Colore"
        Me.optStampaTagliaColore.TextAlignment = Janus.Windows.EditControls.TextAlignment.Center
        Me.optStampaTagliaColore.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = Global.DorvoRio.My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(512, 397)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 23)
        Me.btnAnnulla.TabIndex = 29
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = Global.DorvoRio.My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(407, 397)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 23)
        Me.btnOK.TabIndex = 28
        Me.btnOK.Text = "OK"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.uiMainPanel.Id = New System.Guid("f38dd1ab-340f-49ce-83ac-330bc2eeacb0")
        Me.UiPanelManager1.Panels.Add(Me.uiMainPanel)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("f38dd1ab-340f-49ce-83ac-330bc2eeacb0"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(626, 440), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("f38dd1ab-340f-49ce-83ac-330bc2eeacb0"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiMainPanel
        '
        Me.uiMainPanel.AutoHideButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiMainPanel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiMainPanel.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiMainPanel.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormatStyle
        Me.uiMainPanel.InnerContainer = Me.uiMainPanelContainer
        Me.uiMainPanel.Location = New System.Drawing.Point(3, 3)
        Me.uiMainPanel.Name = "uiMainPanel"
        Me.uiMainPanel.Size = New System.Drawing.Size(626, 440)
        Me.uiMainPanel.TabIndex = 4
        Me.uiMainPanel.Text = "Main"
        '
        'uiMainPanelContainer
        '
        Me.uiMainPanelContainer.Controls.Add(Me.btnAnnulla)
        Me.uiMainPanelContainer.Controls.Add(Me.btnOK)
        Me.uiMainPanelContainer.Controls.Add(Me.GroupBox1)
        Me.uiMainPanelContainer.Controls.Add(Me.GroupBox2)
        Me.uiMainPanelContainer.Location = New System.Drawing.Point(1, 1)
        Me.uiMainPanelContainer.Name = "uiMainPanelContainer"
        Me.uiMainPanelContainer.Size = New System.Drawing.Size(624, 438)
        Me.uiMainPanelContainer.TabIndex = 0
        '
        'frmStampaBolla
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(632, 446)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiMainPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmStampaBolla"
        Me.Text = "Stampa Documento di Trasporto"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.cmbNegozioDestinazione, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbNumero, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbNegozioMittente, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiMainPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiMainPanel.ResumeLayout(False)
        Me.uiMainPanelContainer.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiMainPanel As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiMainPanelContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents optStampaArticolo As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optStampaTagliaColore As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbNumero As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents cmbNegozioMittente As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents cmbOrdinamento As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbNegozioDestinazione As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
