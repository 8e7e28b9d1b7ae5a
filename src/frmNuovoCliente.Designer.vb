<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNuovoCliente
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
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiPanel0 = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanel0Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.btnSalva = New Janus.Windows.EditControls.UIButton()
        Me.gCliente = New Janus.Windows.EditControls.UIGroupBox()
        Me.edFax = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.edCodiceFiscale = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.edPaese = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.edTelefono = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.edProvincia = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.edCAP = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.edCitta = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.edIndirizzo = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.edRagSociale = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.edPIVA = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnOK = New Janus.Windows.EditControls.UIButton()
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton()
        Me.gbDestinazione = New Janus.Windows.EditControls.UIGroupBox()
        Me.edPaeseDestinazione = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.edIndirizzoDestinazione = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.edCittaDestinazione = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.edProvinciaDestinazione = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.edCAPDestinazione = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label12 = New System.Windows.Forms.Label()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanel0.SuspendLayout()
        Me.uiPanel0Container.SuspendLayout()
        CType(Me.gCliente, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gCliente.SuspendLayout()
        CType(Me.gbDestinazione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDestinazione.SuspendLayout()
        Me.SuspendLayout()
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.AllowPanelDrag = False
        Me.UiPanelManager1.AllowPanelDrop = False
        Me.UiPanelManager1.AllowPanelResize = False
        Me.UiPanelManager1.ContainerControl = Me
        Me.UiPanelManager1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.OutlookPanelsDark
        Me.uiPanel0.Id = New System.Guid("a6d4d863-37b6-4690-bbe8-23ccfec63373")
        Me.UiPanelManager1.Panels.Add(Me.uiPanel0)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("a6d4d863-37b6-4690-bbe8-23ccfec63373"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(518, 480), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("a6d4d863-37b6-4690-bbe8-23ccfec63373"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiPanel0
        '
        Me.uiPanel0.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanel0.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormStyle
        Me.uiPanel0.InnerContainer = Me.uiPanel0Container
        Me.uiPanel0.Location = New System.Drawing.Point(3, 3)
        Me.uiPanel0.Name = "uiPanel0"
        Me.uiPanel0.Size = New System.Drawing.Size(518, 480)
        Me.uiPanel0.TabIndex = 4
        Me.uiPanel0.Text = "Panel 0"
        '
        'uiPanel0Container
        '
        Me.uiPanel0Container.Controls.Add(Me.btnSalva)
        Me.uiPanel0Container.Controls.Add(Me.gCliente)
        Me.uiPanel0Container.Controls.Add(Me.btnOK)
        Me.uiPanel0Container.Controls.Add(Me.btnAnnulla)
        Me.uiPanel0Container.Controls.Add(Me.gbDestinazione)
        Me.uiPanel0Container.Location = New System.Drawing.Point(1, 1)
        Me.uiPanel0Container.Name = "uiPanel0Container"
        Me.uiPanel0Container.Size = New System.Drawing.Size(516, 478)
        Me.uiPanel0Container.TabIndex = 0
        '
        'btnSalva
        '
        Me.btnSalva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalva.Image = My.Resources.Resources.bottone_ok_24
        Me.btnSalva.Location = New System.Drawing.Point(23, 443)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Size = New System.Drawing.Size(99, 23)
        Me.btnSalva.TabIndex = 2
        Me.btnSalva.Text = "Salva - F10"
        Me.btnSalva.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'gCliente
        '
        Me.gCliente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gCliente.BackColor = System.Drawing.Color.Transparent
        Me.gCliente.Controls.Add(Me.edFax)
        Me.gCliente.Controls.Add(Me.edCodiceFiscale)
        Me.gCliente.Controls.Add(Me.Label9)
        Me.gCliente.Controls.Add(Me.Label8)
        Me.gCliente.Controls.Add(Me.edPaese)
        Me.gCliente.Controls.Add(Me.edTelefono)
        Me.gCliente.Controls.Add(Me.Label7)
        Me.gCliente.Controls.Add(Me.Label10)
        Me.gCliente.Controls.Add(Me.edProvincia)
        Me.gCliente.Controls.Add(Me.Label6)
        Me.gCliente.Controls.Add(Me.edCAP)
        Me.gCliente.Controls.Add(Me.Label5)
        Me.gCliente.Controls.Add(Me.edCitta)
        Me.gCliente.Controls.Add(Me.Label4)
        Me.gCliente.Controls.Add(Me.edIndirizzo)
        Me.gCliente.Controls.Add(Me.Label3)
        Me.gCliente.Controls.Add(Me.edRagSociale)
        Me.gCliente.Controls.Add(Me.Label2)
        Me.gCliente.Controls.Add(Me.edPIVA)
        Me.gCliente.Controls.Add(Me.Label1)
        Me.gCliente.Location = New System.Drawing.Point(12, 8)
        Me.gCliente.Name = "gCliente"
        Me.gCliente.Size = New System.Drawing.Size(496, 273)
        Me.gCliente.TabIndex = 0
        Me.gCliente.Text = "Dati Cliente"
        '
        'edFax
        '
        Me.edFax.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edFax.BackColor = System.Drawing.Color.White
        Me.edFax.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edFax.Location = New System.Drawing.Point(308, 119)
        Me.edFax.MaxLength = 50
        Me.edFax.Name = "edFax"
        Me.edFax.Size = New System.Drawing.Size(178, 23)
        Me.edFax.TabIndex = 4
        '
        'edCodiceFiscale
        '
        Me.edCodiceFiscale.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edCodiceFiscale.BackColor = System.Drawing.Color.Yellow
        Me.edCodiceFiscale.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.edCodiceFiscale.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edCodiceFiscale.Location = New System.Drawing.Point(308, 80)
        Me.edCodiceFiscale.MaxLength = 16
        Me.edCodiceFiscale.Name = "edCodiceFiscale"
        Me.edCodiceFiscale.Size = New System.Drawing.Size(178, 23)
        Me.edCodiceFiscale.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(259, 122)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(24, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Fax"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(257, 85)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(51, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Cod.Fisc."
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edPaese
        '
        Me.edPaese.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edPaese.BackColor = System.Drawing.Color.White
        Me.edPaese.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edPaese.Location = New System.Drawing.Point(264, 234)
        Me.edPaese.MaxLength = 50
        Me.edPaese.Name = "edPaese"
        Me.edPaese.Size = New System.Drawing.Size(222, 23)
        Me.edPaese.TabIndex = 9
        '
        'edTelefono
        '
        Me.edTelefono.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edTelefono.BackColor = System.Drawing.Color.White
        Me.edTelefono.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edTelefono.Location = New System.Drawing.Point(66, 119)
        Me.edTelefono.MaxLength = 50
        Me.edTelefono.Name = "edTelefono"
        Me.edTelefono.Size = New System.Drawing.Size(175, 23)
        Me.edTelefono.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(218, 239)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Nazione"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(5, 124)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(49, 13)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Telefono"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edProvincia
        '
        Me.edProvincia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edProvincia.BackColor = System.Drawing.Color.White
        Me.edProvincia.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edProvincia.Location = New System.Drawing.Point(165, 234)
        Me.edProvincia.MaxLength = 20
        Me.edProvincia.Name = "edProvincia"
        Me.edProvincia.Size = New System.Drawing.Size(51, 23)
        Me.edProvincia.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(127, 239)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Prov."
        '
        'edCAP
        '
        Me.edCAP.BackColor = System.Drawing.Color.White
        Me.edCAP.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edCAP.Location = New System.Drawing.Point(66, 234)
        Me.edCAP.MaxLength = 20
        Me.edCAP.Name = "edCAP"
        Me.edCAP.Size = New System.Drawing.Size(54, 23)
        Me.edCAP.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 239)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(28, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "CAP"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edCitta
        '
        Me.edCitta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edCitta.BackColor = System.Drawing.Color.White
        Me.edCitta.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edCitta.Location = New System.Drawing.Point(66, 201)
        Me.edCitta.MaxLength = 50
        Me.edCitta.Name = "edCitta"
        Me.edCitta.Size = New System.Drawing.Size(420, 23)
        Me.edCitta.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 207)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Città"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edIndirizzo
        '
        Me.edIndirizzo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edIndirizzo.BackColor = System.Drawing.Color.White
        Me.edIndirizzo.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edIndirizzo.Location = New System.Drawing.Point(66, 151)
        Me.edIndirizzo.MaxLength = 150
        Me.edIndirizzo.Multiline = True
        Me.edIndirizzo.Name = "edIndirizzo"
        Me.edIndirizzo.Size = New System.Drawing.Size(420, 41)
        Me.edIndirizzo.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 151)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Indirizzo"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edRagSociale
        '
        Me.edRagSociale.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edRagSociale.BackColor = System.Drawing.Color.Yellow
        Me.edRagSociale.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edRagSociale.Location = New System.Drawing.Point(66, 25)
        Me.edRagSociale.MaxLength = 150
        Me.edRagSociale.Multiline = True
        Me.edRagSociale.Name = "edRagSociale"
        Me.edRagSociale.Size = New System.Drawing.Size(420, 46)
        Me.edRagSociale.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Rag.Soc."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edPIVA
        '
        Me.edPIVA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edPIVA.BackColor = System.Drawing.Color.Yellow
        Me.edPIVA.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.edPIVA.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edPIVA.Location = New System.Drawing.Point(66, 80)
        Me.edPIVA.MaxLength = 12
        Me.edPIVA.Name = "edPIVA"
        Me.edPIVA.Size = New System.Drawing.Size(177, 23)
        Me.edPIVA.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 85)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "P.IVA"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(293, 443)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK - F10"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(398, 443)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 23)
        Me.btnAnnulla.TabIndex = 1
        Me.btnAnnulla.Text = "Annulla - F4"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'gbDestinazione
        '
        Me.gbDestinazione.BackColor = System.Drawing.Color.Transparent
        Me.gbDestinazione.Controls.Add(Me.edPaeseDestinazione)
        Me.gbDestinazione.Controls.Add(Me.edIndirizzoDestinazione)
        Me.gbDestinazione.Controls.Add(Me.Label14)
        Me.gbDestinazione.Controls.Add(Me.Label11)
        Me.gbDestinazione.Controls.Add(Me.edCittaDestinazione)
        Me.gbDestinazione.Controls.Add(Me.Label15)
        Me.gbDestinazione.Controls.Add(Me.edProvinciaDestinazione)
        Me.gbDestinazione.Controls.Add(Me.Label13)
        Me.gbDestinazione.Controls.Add(Me.edCAPDestinazione)
        Me.gbDestinazione.Controls.Add(Me.Label12)
        Me.gbDestinazione.Location = New System.Drawing.Point(12, 288)
        Me.gbDestinazione.Name = "gbDestinazione"
        Me.gbDestinazione.Size = New System.Drawing.Size(496, 141)
        Me.gbDestinazione.TabIndex = 22
        Me.gbDestinazione.Text = "Destinazione Merce"
        Me.gbDestinazione.Visible = False
        '
        'edPaeseDestinazione
        '
        Me.edPaeseDestinazione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edPaeseDestinazione.BackColor = System.Drawing.Color.White
        Me.edPaeseDestinazione.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edPaeseDestinazione.Location = New System.Drawing.Point(264, 107)
        Me.edPaeseDestinazione.MaxLength = 50
        Me.edPaeseDestinazione.Name = "edPaeseDestinazione"
        Me.edPaeseDestinazione.Size = New System.Drawing.Size(215, 23)
        Me.edPaeseDestinazione.TabIndex = 21
        '
        'edIndirizzoDestinazione
        '
        Me.edIndirizzoDestinazione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edIndirizzoDestinazione.BackColor = System.Drawing.Color.White
        Me.edIndirizzoDestinazione.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edIndirizzoDestinazione.Location = New System.Drawing.Point(66, 25)
        Me.edIndirizzoDestinazione.MaxLength = 150
        Me.edIndirizzoDestinazione.Multiline = True
        Me.edIndirizzoDestinazione.Name = "edIndirizzoDestinazione"
        Me.edIndirizzoDestinazione.Size = New System.Drawing.Size(413, 41)
        Me.edIndirizzoDestinazione.TabIndex = 16
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(7, 80)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(28, 13)
        Me.Label14.TabIndex = 13
        Me.Label14.Text = "Città"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(218, 112)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(46, 13)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "Nazione"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edCittaDestinazione
        '
        Me.edCittaDestinazione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edCittaDestinazione.BackColor = System.Drawing.Color.White
        Me.edCittaDestinazione.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edCittaDestinazione.Location = New System.Drawing.Point(66, 74)
        Me.edCittaDestinazione.MaxLength = 50
        Me.edCittaDestinazione.Name = "edCittaDestinazione"
        Me.edCittaDestinazione.Size = New System.Drawing.Size(413, 23)
        Me.edCittaDestinazione.TabIndex = 17
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(7, 25)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(45, 13)
        Me.Label15.TabIndex = 12
        Me.Label15.Text = "Indirizzo"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edProvinciaDestinazione
        '
        Me.edProvinciaDestinazione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edProvinciaDestinazione.BackColor = System.Drawing.Color.White
        Me.edProvinciaDestinazione.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edProvinciaDestinazione.Location = New System.Drawing.Point(165, 107)
        Me.edProvinciaDestinazione.MaxLength = 20
        Me.edProvinciaDestinazione.Name = "edProvinciaDestinazione"
        Me.edProvinciaDestinazione.Size = New System.Drawing.Size(44, 23)
        Me.edProvinciaDestinazione.TabIndex = 20
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(7, 112)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(28, 13)
        Me.Label13.TabIndex = 14
        Me.Label13.Text = "CAP"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edCAPDestinazione
        '
        Me.edCAPDestinazione.BackColor = System.Drawing.Color.White
        Me.edCAPDestinazione.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edCAPDestinazione.Location = New System.Drawing.Point(66, 107)
        Me.edCAPDestinazione.MaxLength = 20
        Me.edCAPDestinazione.Name = "edCAPDestinazione"
        Me.edCAPDestinazione.Size = New System.Drawing.Size(54, 23)
        Me.edCAPDestinazione.TabIndex = 19
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(127, 112)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(32, 13)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "Prov."
        '
        'frmNuovoCliente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(524, 486)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiPanel0)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNuovoCliente"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "DATI CLIENTE"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanel0.ResumeLayout(False)
        Me.uiPanel0Container.ResumeLayout(False)
        CType(Me.gCliente, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gCliente.ResumeLayout(False)
        Me.gCliente.PerformLayout()
        CType(Me.gbDestinazione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDestinazione.ResumeLayout(False)
        Me.gbDestinazione.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiPanel0 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel0Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents gCliente As Janus.Windows.EditControls.UIGroupBox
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
    Friend WithEvents edRagSociale As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents edPIVA As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents edCodiceFiscale As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents edFax As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents edTelefono As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnSalva As Janus.Windows.EditControls.UIButton
    Friend WithEvents gbDestinazione As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents edPaeseDestinazione As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents edIndirizzoDestinazione As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents edCittaDestinazione As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents edProvinciaDestinazione As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents edCAPDestinazione As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
End Class
