<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfermaArticoloModificato
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiPanel0 = New Janus.Windows.UI.Dock.UIPanel
        Me.uiPanel0Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.UiGroupBox4 = New Janus.Windows.EditControls.UIGroupBox
        Me.btnAnnullaImport = New Janus.Windows.EditControls.UIButton
        Me.UiGroupBox3 = New Janus.Windows.EditControls.UIGroupBox
        Me.btnBloccaContinuativo = New Janus.Windows.EditControls.UIButton
        Me.btnIgnora = New Janus.Windows.EditControls.UIButton
        Me.btnBloccaPrezzo = New Janus.Windows.EditControls.UIButton
        Me.btnAccetta = New Janus.Windows.EditControls.UIButton
        Me.btnBloccaArticolo = New Janus.Windows.EditControls.UIButton
        Me.btnContinuativo = New Janus.Windows.EditControls.UIButton
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox
        Me.lblSegnalazioni = New System.Windows.Forms.Label
        Me.edCCNuovo = New Janus.Windows.GridEX.EditControls.EditBox
        Me.lblCCNuovo = New System.Windows.Forms.Label
        Me.edBarcodeNuovo = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.edStagioneNuovo = New Janus.Windows.GridEX.EditControls.EditBox
        Me.lblStagioneNuovo = New System.Windows.Forms.Label
        Me.edAnnoNuovo = New Janus.Windows.GridEX.EditControls.EditBox
        Me.lblAnnoNuovo = New System.Windows.Forms.Label
        Me.edPrezzoNuovo = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.edCostoNuovo = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.edDescrizioneNuovo = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.edTaglia = New Janus.Windows.GridEX.EditControls.EditBox
        Me.lblTaglia = New System.Windows.Forms.Label
        Me.edArticolo = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox
        Me.edCC = New Janus.Windows.GridEX.EditControls.EditBox
        Me.lblCC = New System.Windows.Forms.Label
        Me.edBarcode = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.edStagione = New Janus.Windows.GridEX.EditControls.EditBox
        Me.lblStagione = New System.Windows.Forms.Label
        Me.edAnno = New Janus.Windows.GridEX.EditControls.EditBox
        Me.lblAnno = New System.Windows.Forms.Label
        Me.edPrezzo = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.edCosto = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.edDescrizione = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.edColore = New Janus.Windows.GridEX.EditControls.EditBox
        Me.lblColore = New System.Windows.Forms.Label
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanel0.SuspendLayout()
        Me.uiPanel0Container.SuspendLayout()
        CType(Me.UiGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox4.SuspendLayout()
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox3.SuspendLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.AllowPanelDrag = False
        Me.UiPanelManager1.AllowPanelDrop = False
        Me.UiPanelManager1.AllowPanelResize = False
        Me.UiPanelManager1.ContainerControl = Me
        Me.uiPanel0.Id = New System.Guid("5a2fcf51-e53c-4de8-8740-2d267b550a4d")
        Me.UiPanelManager1.Panels.Add(Me.uiPanel0)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("5a2fcf51-e53c-4de8-8740-2d267b550a4d"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(648, 356), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("5a2fcf51-e53c-4de8-8740-2d267b550a4d"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiPanel0
        '
        Me.uiPanel0.CaptionVisible = Janus.Windows.UI.InheritableBoolean.False
        Me.uiPanel0.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.Office2003Border
        Me.uiPanel0.InnerContainer = Me.uiPanel0Container
        Me.uiPanel0.Location = New System.Drawing.Point(3, 3)
        Me.uiPanel0.Name = "uiPanel0"
        Me.uiPanel0.Size = New System.Drawing.Size(648, 356)
        Me.uiPanel0.TabIndex = 4
        Me.uiPanel0.Text = "Panel 0"
        '
        'uiPanel0Container
        '
        Me.uiPanel0Container.Controls.Add(Me.UiGroupBox4)
        Me.uiPanel0Container.Controls.Add(Me.UiGroupBox3)
        Me.uiPanel0Container.Controls.Add(Me.UiGroupBox2)
        Me.uiPanel0Container.Controls.Add(Me.edTaglia)
        Me.uiPanel0Container.Controls.Add(Me.lblTaglia)
        Me.uiPanel0Container.Controls.Add(Me.edArticolo)
        Me.uiPanel0Container.Controls.Add(Me.Label14)
        Me.uiPanel0Container.Controls.Add(Me.UiGroupBox1)
        Me.uiPanel0Container.Controls.Add(Me.edColore)
        Me.uiPanel0Container.Controls.Add(Me.lblColore)
        Me.uiPanel0Container.Location = New System.Drawing.Point(1, 1)
        Me.uiPanel0Container.Name = "uiPanel0Container"
        Me.uiPanel0Container.Size = New System.Drawing.Size(646, 354)
        Me.uiPanel0Container.TabIndex = 0
        '
        'UiGroupBox4
        '
        Me.UiGroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox4.Controls.Add(Me.btnAnnullaImport)
        Me.UiGroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UiGroupBox4.FrameStyle = Janus.Windows.EditControls.FrameStyle.None
        Me.UiGroupBox4.Location = New System.Drawing.Point(4, 289)
        Me.UiGroupBox4.Name = "UiGroupBox4"
        Me.UiGroupBox4.Size = New System.Drawing.Size(638, 62)
        Me.UiGroupBox4.TabIndex = 11
        Me.UiGroupBox4.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'btnAnnullaImport
        '
        Me.btnAnnullaImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnnullaImport.Location = New System.Drawing.Point(197, 21)
        Me.btnAnnullaImport.Name = "btnAnnullaImport"
        Me.btnAnnullaImport.Size = New System.Drawing.Size(202, 35)
        Me.btnAnnullaImport.TabIndex = 2
        Me.btnAnnullaImport.Text = " F11    Annulla Importazione"
        '
        'UiGroupBox3
        '
        Me.UiGroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox3.Controls.Add(Me.btnBloccaContinuativo)
        Me.UiGroupBox3.Controls.Add(Me.btnIgnora)
        Me.UiGroupBox3.Controls.Add(Me.btnBloccaPrezzo)
        Me.UiGroupBox3.Controls.Add(Me.btnAccetta)
        Me.UiGroupBox3.Controls.Add(Me.btnBloccaArticolo)
        Me.UiGroupBox3.Controls.Add(Me.btnContinuativo)
        Me.UiGroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UiGroupBox3.FrameStyle = Janus.Windows.EditControls.FrameStyle.None
        Me.UiGroupBox3.Location = New System.Drawing.Point(4, 200)
        Me.UiGroupBox3.Name = "UiGroupBox3"
        Me.UiGroupBox3.Size = New System.Drawing.Size(638, 83)
        Me.UiGroupBox3.TabIndex = 10
        Me.UiGroupBox3.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'btnBloccaContinuativo
        '
        Me.btnBloccaContinuativo.Enabled = False
        Me.btnBloccaContinuativo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBloccaContinuativo.Location = New System.Drawing.Point(324, 18)
        Me.btnBloccaContinuativo.Name = "btnBloccaContinuativo"
        Me.btnBloccaContinuativo.Size = New System.Drawing.Size(98, 60)
        Me.btnBloccaContinuativo.TabIndex = 4
        Me.btnBloccaContinuativo.Text = "     F4     Blocca Prezzo  + Rendi continuativo"
        '
        'btnIgnora
        '
        Me.btnIgnora.ButtonStyle = Janus.Windows.EditControls.ButtonStyle.Button
        Me.btnIgnora.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIgnora.Location = New System.Drawing.Point(12, 18)
        Me.btnIgnora.Name = "btnIgnora"
        Me.btnIgnora.Size = New System.Drawing.Size(99, 60)
        Me.btnIgnora.TabIndex = 0
        Me.btnIgnora.Text = "     F1      Ignora nuovi valori"
        '
        'btnBloccaPrezzo
        '
        Me.btnBloccaPrezzo.Enabled = False
        Me.btnBloccaPrezzo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBloccaPrezzo.Location = New System.Drawing.Point(220, 18)
        Me.btnBloccaPrezzo.Name = "btnBloccaPrezzo"
        Me.btnBloccaPrezzo.Size = New System.Drawing.Size(99, 60)
        Me.btnBloccaPrezzo.TabIndex = 3
        Me.btnBloccaPrezzo.Text = "     F3     Blocca Prezzo"
        '
        'btnAccetta
        '
        Me.btnAccetta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAccetta.Location = New System.Drawing.Point(533, 18)
        Me.btnAccetta.Name = "btnAccetta"
        Me.btnAccetta.Size = New System.Drawing.Size(99, 60)
        Me.btnAccetta.TabIndex = 1
        Me.btnAccetta.Text = "     F6     Accetta nuovi valori"
        '
        'btnBloccaArticolo
        '
        Me.btnBloccaArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBloccaArticolo.Location = New System.Drawing.Point(116, 18)
        Me.btnBloccaArticolo.Name = "btnBloccaArticolo"
        Me.btnBloccaArticolo.Size = New System.Drawing.Size(99, 60)
        Me.btnBloccaArticolo.TabIndex = 2
        Me.btnBloccaArticolo.Text = "     F2      Blocca Articolo"
        '
        'btnContinuativo
        '
        Me.btnContinuativo.Enabled = False
        Me.btnContinuativo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnContinuativo.Location = New System.Drawing.Point(428, 18)
        Me.btnContinuativo.Name = "btnContinuativo"
        Me.btnContinuativo.Size = New System.Drawing.Size(99, 60)
        Me.btnContinuativo.TabIndex = 5
        Me.btnContinuativo.Text = "      F5      Rendi Continuativo"
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox2.Controls.Add(Me.lblSegnalazioni)
        Me.UiGroupBox2.Controls.Add(Me.edCCNuovo)
        Me.UiGroupBox2.Controls.Add(Me.lblCCNuovo)
        Me.UiGroupBox2.Controls.Add(Me.edBarcodeNuovo)
        Me.UiGroupBox2.Controls.Add(Me.Label16)
        Me.UiGroupBox2.Controls.Add(Me.edStagioneNuovo)
        Me.UiGroupBox2.Controls.Add(Me.lblStagioneNuovo)
        Me.UiGroupBox2.Controls.Add(Me.edAnnoNuovo)
        Me.UiGroupBox2.Controls.Add(Me.lblAnnoNuovo)
        Me.UiGroupBox2.Controls.Add(Me.edPrezzoNuovo)
        Me.UiGroupBox2.Controls.Add(Me.Label8)
        Me.UiGroupBox2.Controls.Add(Me.edCostoNuovo)
        Me.UiGroupBox2.Controls.Add(Me.Label9)
        Me.UiGroupBox2.Controls.Add(Me.edDescrizioneNuovo)
        Me.UiGroupBox2.Controls.Add(Me.Label10)
        Me.UiGroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UiGroupBox2.FrameStyle = Janus.Windows.EditControls.FrameStyle.Top
        Me.UiGroupBox2.Location = New System.Drawing.Point(4, 111)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(645, 95)
        Me.UiGroupBox2.TabIndex = 1
        Me.UiGroupBox2.Text = "Nuovi valori"
        '
        'lblSegnalazioni
        '
        Me.lblSegnalazioni.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSegnalazioni.BackColor = System.Drawing.Color.Transparent
        Me.lblSegnalazioni.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSegnalazioni.ForeColor = System.Drawing.Color.Red
        Me.lblSegnalazioni.Location = New System.Drawing.Point(4, 56)
        Me.lblSegnalazioni.Name = "lblSegnalazioni"
        Me.lblSegnalazioni.Size = New System.Drawing.Size(621, 23)
        Me.lblSegnalazioni.TabIndex = 16
        Me.lblSegnalazioni.Text = "segnalazioni"
        Me.lblSegnalazioni.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'edCCNuovo
        '
        Me.edCCNuovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edCCNuovo.Location = New System.Drawing.Point(492, 33)
        Me.edCCNuovo.Name = "edCCNuovo"
        Me.edCCNuovo.ReadOnly = True
        Me.edCCNuovo.Size = New System.Drawing.Size(45, 20)
        Me.edCCNuovo.TabIndex = 21
        Me.edCCNuovo.TabStop = False
        Me.edCCNuovo.TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
        '
        'lblCCNuovo
        '
        Me.lblCCNuovo.AutoSize = True
        Me.lblCCNuovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCCNuovo.Location = New System.Drawing.Point(492, 17)
        Me.lblCCNuovo.Name = "lblCCNuovo"
        Me.lblCCNuovo.Size = New System.Drawing.Size(21, 13)
        Me.lblCCNuovo.TabIndex = 20
        Me.lblCCNuovo.Text = "CC"
        '
        'edBarcodeNuovo
        '
        Me.edBarcodeNuovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edBarcodeNuovo.Location = New System.Drawing.Point(5, 33)
        Me.edBarcodeNuovo.Name = "edBarcodeNuovo"
        Me.edBarcodeNuovo.ReadOnly = True
        Me.edBarcodeNuovo.Size = New System.Drawing.Size(115, 20)
        Me.edBarcodeNuovo.TabIndex = 19
        Me.edBarcodeNuovo.TabStop = False
        Me.edBarcodeNuovo.TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(4, 17)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(47, 13)
        Me.Label16.TabIndex = 18
        Me.Label16.Text = "Barcode"
        '
        'edStagioneNuovo
        '
        Me.edStagioneNuovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edStagioneNuovo.Location = New System.Drawing.Point(584, 33)
        Me.edStagioneNuovo.Name = "edStagioneNuovo"
        Me.edStagioneNuovo.ReadOnly = True
        Me.edStagioneNuovo.Size = New System.Drawing.Size(45, 20)
        Me.edStagioneNuovo.TabIndex = 9
        Me.edStagioneNuovo.TabStop = False
        Me.edStagioneNuovo.TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
        '
        'lblStagioneNuovo
        '
        Me.lblStagioneNuovo.AutoSize = True
        Me.lblStagioneNuovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStagioneNuovo.Location = New System.Drawing.Point(580, 17)
        Me.lblStagioneNuovo.Name = "lblStagioneNuovo"
        Me.lblStagioneNuovo.Size = New System.Drawing.Size(49, 13)
        Me.lblStagioneNuovo.TabIndex = 8
        Me.lblStagioneNuovo.Text = "Stagione"
        '
        'edAnnoNuovo
        '
        Me.edAnnoNuovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edAnnoNuovo.Location = New System.Drawing.Point(538, 33)
        Me.edAnnoNuovo.Name = "edAnnoNuovo"
        Me.edAnnoNuovo.ReadOnly = True
        Me.edAnnoNuovo.Size = New System.Drawing.Size(45, 20)
        Me.edAnnoNuovo.TabIndex = 7
        Me.edAnnoNuovo.TabStop = False
        Me.edAnnoNuovo.TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
        '
        'lblAnnoNuovo
        '
        Me.lblAnnoNuovo.AutoSize = True
        Me.lblAnnoNuovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnnoNuovo.Location = New System.Drawing.Point(535, 17)
        Me.lblAnnoNuovo.Name = "lblAnnoNuovo"
        Me.lblAnnoNuovo.Size = New System.Drawing.Size(32, 13)
        Me.lblAnnoNuovo.TabIndex = 6
        Me.lblAnnoNuovo.Text = "Anno"
        '
        'edPrezzoNuovo
        '
        Me.edPrezzoNuovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edPrezzoNuovo.Location = New System.Drawing.Point(428, 33)
        Me.edPrezzoNuovo.Name = "edPrezzoNuovo"
        Me.edPrezzoNuovo.ReadOnly = True
        Me.edPrezzoNuovo.Size = New System.Drawing.Size(63, 20)
        Me.edPrezzoNuovo.TabIndex = 5
        Me.edPrezzoNuovo.TabStop = False
        Me.edPrezzoNuovo.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(428, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(39, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Prezzo"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'edCostoNuovo
        '
        Me.edCostoNuovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edCostoNuovo.Location = New System.Drawing.Point(364, 33)
        Me.edCostoNuovo.Name = "edCostoNuovo"
        Me.edCostoNuovo.ReadOnly = True
        Me.edCostoNuovo.Size = New System.Drawing.Size(63, 20)
        Me.edCostoNuovo.TabIndex = 3
        Me.edCostoNuovo.TabStop = False
        Me.edCostoNuovo.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(363, 17)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(34, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Costo"
        '
        'edDescrizioneNuovo
        '
        Me.edDescrizioneNuovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edDescrizioneNuovo.Location = New System.Drawing.Point(121, 33)
        Me.edDescrizioneNuovo.Name = "edDescrizioneNuovo"
        Me.edDescrizioneNuovo.ReadOnly = True
        Me.edDescrizioneNuovo.Size = New System.Drawing.Size(242, 20)
        Me.edDescrizioneNuovo.TabIndex = 1
        Me.edDescrizioneNuovo.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(119, 17)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(62, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Descrizione"
        '
        'edTaglia
        '
        Me.edTaglia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.edTaglia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edTaglia.Location = New System.Drawing.Point(405, 24)
        Me.edTaglia.Name = "edTaglia"
        Me.edTaglia.ReadOnly = True
        Me.edTaglia.Size = New System.Drawing.Size(45, 20)
        Me.edTaglia.TabIndex = 13
        Me.edTaglia.TabStop = False
        Me.edTaglia.TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
        '
        'lblTaglia
        '
        Me.lblTaglia.AutoSize = True
        Me.lblTaglia.BackColor = System.Drawing.Color.Transparent
        Me.lblTaglia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaglia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTaglia.Location = New System.Drawing.Point(403, 8)
        Me.lblTaglia.Name = "lblTaglia"
        Me.lblTaglia.Size = New System.Drawing.Size(51, 13)
        Me.lblTaglia.TabIndex = 12
        Me.lblTaglia.Text = "TAGLIA"
        '
        'edArticolo
        '
        Me.edArticolo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.edArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edArticolo.Location = New System.Drawing.Point(162, 24)
        Me.edArticolo.Name = "edArticolo"
        Me.edArticolo.ReadOnly = True
        Me.edArticolo.Size = New System.Drawing.Size(164, 20)
        Me.edArticolo.TabIndex = 15
        Me.edArticolo.TabStop = False
        Me.edArticolo.TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(207, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(69, 13)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "ARTICOLO"
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox1.Controls.Add(Me.edCC)
        Me.UiGroupBox1.Controls.Add(Me.lblCC)
        Me.UiGroupBox1.Controls.Add(Me.edBarcode)
        Me.UiGroupBox1.Controls.Add(Me.Label15)
        Me.UiGroupBox1.Controls.Add(Me.edStagione)
        Me.UiGroupBox1.Controls.Add(Me.lblStagione)
        Me.UiGroupBox1.Controls.Add(Me.edAnno)
        Me.UiGroupBox1.Controls.Add(Me.lblAnno)
        Me.UiGroupBox1.Controls.Add(Me.edPrezzo)
        Me.UiGroupBox1.Controls.Add(Me.Label3)
        Me.UiGroupBox1.Controls.Add(Me.edCosto)
        Me.UiGroupBox1.Controls.Add(Me.Label2)
        Me.UiGroupBox1.Controls.Add(Me.edDescrizione)
        Me.UiGroupBox1.Controls.Add(Me.Label1)
        Me.UiGroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UiGroupBox1.FrameStyle = Janus.Windows.EditControls.FrameStyle.Top
        Me.UiGroupBox1.Location = New System.Drawing.Point(4, 48)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(645, 74)
        Me.UiGroupBox1.TabIndex = 0
        Me.UiGroupBox1.Text = "Valori attuali"
        '
        'edCC
        '
        Me.edCC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edCC.Location = New System.Drawing.Point(494, 33)
        Me.edCC.Name = "edCC"
        Me.edCC.ReadOnly = True
        Me.edCC.Size = New System.Drawing.Size(45, 20)
        Me.edCC.TabIndex = 23
        Me.edCC.TabStop = False
        Me.edCC.TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
        '
        'lblCC
        '
        Me.lblCC.AutoSize = True
        Me.lblCC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCC.Location = New System.Drawing.Point(494, 17)
        Me.lblCC.Name = "lblCC"
        Me.lblCC.Size = New System.Drawing.Size(21, 13)
        Me.lblCC.TabIndex = 22
        Me.lblCC.Text = "CC"
        '
        'edBarcode
        '
        Me.edBarcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edBarcode.Location = New System.Drawing.Point(7, 33)
        Me.edBarcode.Name = "edBarcode"
        Me.edBarcode.ReadOnly = True
        Me.edBarcode.Size = New System.Drawing.Size(115, 20)
        Me.edBarcode.TabIndex = 21
        Me.edBarcode.TabStop = False
        Me.edBarcode.TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(6, 17)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(47, 13)
        Me.Label15.TabIndex = 20
        Me.Label15.Text = "Barcode"
        '
        'edStagione
        '
        Me.edStagione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edStagione.Location = New System.Drawing.Point(586, 33)
        Me.edStagione.Name = "edStagione"
        Me.edStagione.ReadOnly = True
        Me.edStagione.Size = New System.Drawing.Size(45, 20)
        Me.edStagione.TabIndex = 9
        Me.edStagione.TabStop = False
        Me.edStagione.TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
        '
        'lblStagione
        '
        Me.lblStagione.AutoSize = True
        Me.lblStagione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStagione.Location = New System.Drawing.Point(583, 17)
        Me.lblStagione.Name = "lblStagione"
        Me.lblStagione.Size = New System.Drawing.Size(49, 13)
        Me.lblStagione.TabIndex = 8
        Me.lblStagione.Text = "Stagione"
        '
        'edAnno
        '
        Me.edAnno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edAnno.Location = New System.Drawing.Point(540, 33)
        Me.edAnno.Name = "edAnno"
        Me.edAnno.ReadOnly = True
        Me.edAnno.Size = New System.Drawing.Size(45, 20)
        Me.edAnno.TabIndex = 7
        Me.edAnno.TabStop = False
        Me.edAnno.TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
        '
        'lblAnno
        '
        Me.lblAnno.AutoSize = True
        Me.lblAnno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnno.Location = New System.Drawing.Point(537, 17)
        Me.lblAnno.Name = "lblAnno"
        Me.lblAnno.Size = New System.Drawing.Size(32, 13)
        Me.lblAnno.TabIndex = 6
        Me.lblAnno.Text = "Anno"
        '
        'edPrezzo
        '
        Me.edPrezzo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edPrezzo.Location = New System.Drawing.Point(430, 33)
        Me.edPrezzo.Name = "edPrezzo"
        Me.edPrezzo.ReadOnly = True
        Me.edPrezzo.Size = New System.Drawing.Size(63, 20)
        Me.edPrezzo.TabIndex = 5
        Me.edPrezzo.TabStop = False
        Me.edPrezzo.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(430, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Prezzo"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'edCosto
        '
        Me.edCosto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edCosto.Location = New System.Drawing.Point(366, 33)
        Me.edCosto.Name = "edCosto"
        Me.edCosto.ReadOnly = True
        Me.edCosto.Size = New System.Drawing.Size(63, 20)
        Me.edCosto.TabIndex = 3
        Me.edCosto.TabStop = False
        Me.edCosto.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(365, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Costo"
        '
        'edDescrizione
        '
        Me.edDescrizione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edDescrizione.Location = New System.Drawing.Point(123, 33)
        Me.edDescrizione.Name = "edDescrizione"
        Me.edDescrizione.ReadOnly = True
        Me.edDescrizione.Size = New System.Drawing.Size(242, 20)
        Me.edDescrizione.TabIndex = 1
        Me.edDescrizione.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(121, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Descrizione"
        '
        'edColore
        '
        Me.edColore.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.edColore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edColore.Location = New System.Drawing.Point(343, 24)
        Me.edColore.Name = "edColore"
        Me.edColore.ReadOnly = True
        Me.edColore.Size = New System.Drawing.Size(45, 20)
        Me.edColore.TabIndex = 11
        Me.edColore.TabStop = False
        Me.edColore.TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
        '
        'lblColore
        '
        Me.lblColore.AutoSize = True
        Me.lblColore.BackColor = System.Drawing.Color.Transparent
        Me.lblColore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColore.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblColore.Location = New System.Drawing.Point(340, 8)
        Me.lblColore.Name = "lblColore"
        Me.lblColore.Size = New System.Drawing.Size(57, 13)
        Me.lblColore.TabIndex = 10
        Me.lblColore.Text = "COLORE"
        '
        'frmConfermaArticoloModificato
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(654, 362)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiPanel0)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfermaArticoloModificato"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Articolo Modificato"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanel0.ResumeLayout(False)
        Me.uiPanel0Container.ResumeLayout(False)
        Me.uiPanel0Container.PerformLayout()
        CType(Me.UiGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox4.ResumeLayout(False)
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox3.ResumeLayout(False)
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        Me.UiGroupBox2.PerformLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        Me.UiGroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiPanel0 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel0Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents edStagione As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents lblStagione As System.Windows.Forms.Label
    Friend WithEvents edAnno As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents lblAnno As System.Windows.Forms.Label
    Friend WithEvents edPrezzo As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents edCosto As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents edDescrizione As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents edStagioneNuovo As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents lblStagioneNuovo As System.Windows.Forms.Label
    Friend WithEvents edAnnoNuovo As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents lblAnnoNuovo As System.Windows.Forms.Label
    Friend WithEvents edPrezzoNuovo As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents edCostoNuovo As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents edDescrizioneNuovo As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents UiGroupBox3 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents btnBloccaPrezzo As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnAccetta As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnBloccaArticolo As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnContinuativo As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnIgnora As Janus.Windows.EditControls.UIButton
    Friend WithEvents edArticolo As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents edTaglia As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents lblTaglia As System.Windows.Forms.Label
    Friend WithEvents edColore As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents lblColore As System.Windows.Forms.Label
    Friend WithEvents edBarcodeNuovo As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents edBarcode As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents edCC As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents lblCC As System.Windows.Forms.Label
    Friend WithEvents edCCNuovo As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents lblCCNuovo As System.Windows.Forms.Label
    Friend WithEvents lblSegnalazioni As System.Windows.Forms.Label
    Friend WithEvents btnBloccaContinuativo As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiGroupBox4 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents btnAnnullaImport As Janus.Windows.EditControls.UIButton

End Class
