<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmModificaArticolo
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
        Me.uiPanel0 = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanel0Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.gArticolo = New Janus.Windows.EditControls.UIGroupBox()
        Me.cmbBarcode = New Janus.Windows.EditControls.UIComboBox()
        Me.chkStampaInStagione = New Janus.Windows.EditControls.UICheckBox()
        Me.picArticoloPadre = New System.Windows.Forms.PictureBox()
        Me.btnBloccaPrezzo = New Janus.Windows.EditControls.UIButton()
        Me.lblColore = New System.Windows.Forms.Label()
        Me.lblTaglia = New System.Windows.Forms.Label()
        Me.lblArticolo = New System.Windows.Forms.Label()
        Me.cmbFascia = New Janus.Windows.EditControls.UIComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.edCosto = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.chkContinuativo = New Janus.Windows.EditControls.UICheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.edPrezzo = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.gCampiDescrittivi = New Janus.Windows.EditControls.UIGroupBox()
        Me.cmbUscita = New Janus.Windows.EditControls.UIComboBox()
        Me.cmbCollezione = New Janus.Windows.EditControls.UIComboBox()
        Me.cmbTema = New Janus.Windows.EditControls.UIComboBox()
        Me.edDescrizione = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.cmbLinea = New Janus.Windows.EditControls.UIComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.edAnno = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmbStagione = New Janus.Windows.EditControls.UIComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cmbSesso = New Janus.Windows.EditControls.UIComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbReparto = New Janus.Windows.EditControls.UIComboBox()
        Me.cmbOccasione = New Janus.Windows.EditControls.UIComboBox()
        Me.cmbMarchio = New Janus.Windows.EditControls.UIComboBox()
        Me.cmbTipologia = New Janus.Windows.EditControls.UIComboBox()
        Me.cmbGruppo = New Janus.Windows.EditControls.UIComboBox()
        Me.cmbFamiglia = New Janus.Windows.EditControls.UIComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton()
        Me.btnOK = New Janus.Windows.EditControls.UIButton()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanel0.SuspendLayout()
        Me.uiPanel0Container.SuspendLayout()
        CType(Me.gArticolo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gArticolo.SuspendLayout()
        CType(Me.picArticoloPadre, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gCampiDescrittivi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gCampiDescrittivi.SuspendLayout()
        Me.SuspendLayout()
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.UiPanelManager1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        Me.uiPanel0.Id = New System.Guid("da42f16c-6daf-45b8-9614-f1ada84b0332")
        Me.UiPanelManager1.Panels.Add(Me.uiPanel0)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("da42f16c-6daf-45b8-9614-f1ada84b0332"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(514, 479), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("da42f16c-6daf-45b8-9614-f1ada84b0332"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiPanel0
        '
        Me.uiPanel0.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanel0.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormatStyle
        Me.uiPanel0.InnerContainer = Me.uiPanel0Container
        Me.uiPanel0.Location = New System.Drawing.Point(3, 3)
        Me.uiPanel0.Name = "uiPanel0"
        Me.uiPanel0.Size = New System.Drawing.Size(514, 479)
        Me.uiPanel0.TabIndex = 4
        Me.uiPanel0.Text = "Panel 0"
        '
        'uiPanel0Container
        '
        Me.uiPanel0Container.Controls.Add(Me.gArticolo)
        Me.uiPanel0Container.Controls.Add(Me.gCampiDescrittivi)
        Me.uiPanel0Container.Controls.Add(Me.btnAnnulla)
        Me.uiPanel0Container.Controls.Add(Me.btnOK)
        Me.uiPanel0Container.Location = New System.Drawing.Point(1, 1)
        Me.uiPanel0Container.Name = "uiPanel0Container"
        Me.uiPanel0Container.Size = New System.Drawing.Size(512, 477)
        Me.uiPanel0Container.TabIndex = 0
        '
        'gArticolo
        '
        Me.gArticolo.BackColor = System.Drawing.Color.Transparent
        Me.gArticolo.Controls.Add(Me.cmbBarcode)
        Me.gArticolo.Controls.Add(Me.chkStampaInStagione)
        Me.gArticolo.Controls.Add(Me.picArticoloPadre)
        Me.gArticolo.Controls.Add(Me.btnBloccaPrezzo)
        Me.gArticolo.Controls.Add(Me.lblColore)
        Me.gArticolo.Controls.Add(Me.lblTaglia)
        Me.gArticolo.Controls.Add(Me.lblArticolo)
        Me.gArticolo.Controls.Add(Me.cmbFascia)
        Me.gArticolo.Controls.Add(Me.Label16)
        Me.gArticolo.Controls.Add(Me.Label1)
        Me.gArticolo.Controls.Add(Me.Label20)
        Me.gArticolo.Controls.Add(Me.edCosto)
        Me.gArticolo.Controls.Add(Me.chkContinuativo)
        Me.gArticolo.Controls.Add(Me.Label9)
        Me.gArticolo.Controls.Add(Me.Label8)
        Me.gArticolo.Controls.Add(Me.Label15)
        Me.gArticolo.Controls.Add(Me.Label11)
        Me.gArticolo.Controls.Add(Me.edPrezzo)
        Me.gArticolo.Location = New System.Drawing.Point(14, 9)
        Me.gArticolo.Name = "gArticolo"
        Me.gArticolo.Size = New System.Drawing.Size(483, 171)
        Me.gArticolo.TabIndex = 43
        Me.gArticolo.Text = "Campi Articolo"
        '
        'cmbBarcode
        '
        Me.cmbBarcode.BackColor = System.Drawing.Color.Yellow
        Me.cmbBarcode.DropListFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBarcode.Location = New System.Drawing.Point(24, 108)
        Me.cmbBarcode.Name = "cmbBarcode"
        Me.cmbBarcode.Size = New System.Drawing.Size(134, 20)
        Me.cmbBarcode.TabIndex = 83
        Me.cmbBarcode.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkStampaInStagione
        '
        Me.chkStampaInStagione.BackColor = System.Drawing.Color.Transparent
        Me.chkStampaInStagione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkStampaInStagione.ForeColor = System.Drawing.Color.Black
        Me.chkStampaInStagione.Location = New System.Drawing.Point(338, 108)
        Me.chkStampaInStagione.Name = "chkStampaInStagione"
        Me.chkStampaInStagione.Size = New System.Drawing.Size(126, 20)
        Me.chkStampaInStagione.TabIndex = 5
        Me.chkStampaInStagione.Text = "Stampa Stagionale"
        '
        'picArticoloPadre
        '
        Me.picArticoloPadre.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picArticoloPadre.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picArticoloPadre.Image = My.Resources.Resources.users_24
        Me.picArticoloPadre.Location = New System.Drawing.Point(448, 55)
        Me.picArticoloPadre.Name = "picArticoloPadre"
        Me.picArticoloPadre.Size = New System.Drawing.Size(28, 28)
        Me.picArticoloPadre.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picArticoloPadre.TabIndex = 82
        Me.picArticoloPadre.TabStop = False
        Me.picArticoloPadre.Visible = False
        '
        'btnBloccaPrezzo
        '
        Me.btnBloccaPrezzo.Location = New System.Drawing.Point(338, 140)
        Me.btnBloccaPrezzo.Name = "btnBloccaPrezzo"
        Me.btnBloccaPrezzo.Size = New System.Drawing.Size(106, 20)
        Me.btnBloccaPrezzo.TabIndex = 6
        Me.btnBloccaPrezzo.Text = "Blocca Prezzo - F1"
        Me.btnBloccaPrezzo.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'lblColore
        '
        Me.lblColore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColore.Location = New System.Drawing.Point(365, 18)
        Me.lblColore.Name = "lblColore"
        Me.lblColore.Size = New System.Drawing.Size(92, 23)
        Me.lblColore.TabIndex = 81
        Me.lblColore.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTaglia
        '
        Me.lblTaglia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaglia.Location = New System.Drawing.Point(213, 18)
        Me.lblTaglia.Name = "lblTaglia"
        Me.lblTaglia.Size = New System.Drawing.Size(92, 23)
        Me.lblTaglia.TabIndex = 80
        Me.lblTaglia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblArticolo
        '
        Me.lblArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArticolo.Location = New System.Drawing.Point(63, 18)
        Me.lblArticolo.Name = "lblArticolo"
        Me.lblArticolo.Size = New System.Drawing.Size(92, 23)
        Me.lblArticolo.TabIndex = 79
        Me.lblArticolo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbFascia
        '
        Me.cmbFascia.BackColor = System.Drawing.Color.Yellow
        Me.cmbFascia.Location = New System.Drawing.Point(174, 108)
        Me.cmbFascia.Name = "cmbFascia"
        Me.cmbFascia.Size = New System.Drawing.Size(134, 20)
        Me.cmbFascia.TabIndex = 4
        Me.cmbFascia.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(21, 92)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(50, 13)
        Me.Label16.TabIndex = 67
        Me.Label16.Text = "Barcode:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(21, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Articolo:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(174, 92)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(41, 13)
        Me.Label20.TabIndex = 77
        Me.Label20.Text = "Fascia:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edCosto
        '
        Me.edCosto.BackColor = System.Drawing.Color.Yellow
        Me.edCosto.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edCosto.DecimalDigits = 2
        Me.edCosto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edCosto.Location = New System.Drawing.Point(21, 63)
        Me.edCosto.Name = "edCosto"
        Me.edCosto.Size = New System.Drawing.Size(134, 20)
        Me.edCosto.TabIndex = 0
        Me.edCosto.Text = "0,00"
        Me.edCosto.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'chkContinuativo
        '
        Me.chkContinuativo.BackColor = System.Drawing.Color.Transparent
        Me.chkContinuativo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkContinuativo.ForeColor = System.Drawing.Color.Black
        Me.chkContinuativo.Location = New System.Drawing.Point(338, 63)
        Me.chkContinuativo.Name = "chkContinuativo"
        Me.chkContinuativo.Size = New System.Drawing.Size(104, 20)
        Me.chkContinuativo.TabIndex = 2
        Me.chkContinuativo.Text = "Continuativo"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(326, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 13)
        Me.Label9.TabIndex = 57
        Me.Label9.Text = "Colore:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(174, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(39, 13)
        Me.Label8.TabIndex = 55
        Me.Label8.Text = "Taglia:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(174, 47)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(42, 13)
        Me.Label15.TabIndex = 59
        Me.Label15.Text = "Prezzo:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(21, 47)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(37, 13)
        Me.Label11.TabIndex = 62
        Me.Label11.Text = "Costo:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edPrezzo
        '
        Me.edPrezzo.BackColor = System.Drawing.Color.Yellow
        Me.edPrezzo.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edPrezzo.DecimalDigits = 2
        Me.edPrezzo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edPrezzo.Location = New System.Drawing.Point(174, 63)
        Me.edPrezzo.Name = "edPrezzo"
        Me.edPrezzo.Size = New System.Drawing.Size(134, 20)
        Me.edPrezzo.TabIndex = 1
        Me.edPrezzo.Text = "0,00"
        Me.edPrezzo.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'gCampiDescrittivi
        '
        Me.gCampiDescrittivi.BackColor = System.Drawing.Color.Transparent
        Me.gCampiDescrittivi.Controls.Add(Me.cmbUscita)
        Me.gCampiDescrittivi.Controls.Add(Me.cmbCollezione)
        Me.gCampiDescrittivi.Controls.Add(Me.cmbTema)
        Me.gCampiDescrittivi.Controls.Add(Me.edDescrizione)
        Me.gCampiDescrittivi.Controls.Add(Me.cmbLinea)
        Me.gCampiDescrittivi.Controls.Add(Me.Label19)
        Me.gCampiDescrittivi.Controls.Add(Me.Label14)
        Me.gCampiDescrittivi.Controls.Add(Me.edAnno)
        Me.gCampiDescrittivi.Controls.Add(Me.Label18)
        Me.gCampiDescrittivi.Controls.Add(Me.Label17)
        Me.gCampiDescrittivi.Controls.Add(Me.cmbStagione)
        Me.gCampiDescrittivi.Controls.Add(Me.Label3)
        Me.gCampiDescrittivi.Controls.Add(Me.Label22)
        Me.gCampiDescrittivi.Controls.Add(Me.Label21)
        Me.gCampiDescrittivi.Controls.Add(Me.cmbSesso)
        Me.gCampiDescrittivi.Controls.Add(Me.Label6)
        Me.gCampiDescrittivi.Controls.Add(Me.cmbReparto)
        Me.gCampiDescrittivi.Controls.Add(Me.cmbOccasione)
        Me.gCampiDescrittivi.Controls.Add(Me.cmbMarchio)
        Me.gCampiDescrittivi.Controls.Add(Me.cmbTipologia)
        Me.gCampiDescrittivi.Controls.Add(Me.cmbGruppo)
        Me.gCampiDescrittivi.Controls.Add(Me.cmbFamiglia)
        Me.gCampiDescrittivi.Controls.Add(Me.Label5)
        Me.gCampiDescrittivi.Controls.Add(Me.Label10)
        Me.gCampiDescrittivi.Controls.Add(Me.Label4)
        Me.gCampiDescrittivi.Controls.Add(Me.Label2)
        Me.gCampiDescrittivi.Controls.Add(Me.Label13)
        Me.gCampiDescrittivi.Controls.Add(Me.Label12)
        Me.gCampiDescrittivi.Location = New System.Drawing.Point(14, 183)
        Me.gCampiDescrittivi.Name = "gCampiDescrittivi"
        Me.gCampiDescrittivi.Size = New System.Drawing.Size(483, 249)
        Me.gCampiDescrittivi.TabIndex = 0
        Me.gCampiDescrittivi.Text = "Campi Comuni"
        '
        'cmbUscita
        '
        Me.cmbUscita.BackColor = System.Drawing.Color.White
        Me.cmbUscita.Location = New System.Drawing.Point(323, 45)
        Me.cmbUscita.Name = "cmbUscita"
        Me.cmbUscita.Size = New System.Drawing.Size(134, 20)
        Me.cmbUscita.TabIndex = 1
        Me.cmbUscita.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmbCollezione
        '
        Me.cmbCollezione.BackColor = System.Drawing.Color.White
        Me.cmbCollezione.Location = New System.Drawing.Point(323, 88)
        Me.cmbCollezione.Name = "cmbCollezione"
        Me.cmbCollezione.Size = New System.Drawing.Size(134, 20)
        Me.cmbCollezione.TabIndex = 4
        Me.cmbCollezione.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmbTema
        '
        Me.cmbTema.Location = New System.Drawing.Point(21, 131)
        Me.cmbTema.Name = "cmbTema"
        Me.cmbTema.Size = New System.Drawing.Size(134, 20)
        Me.cmbTema.TabIndex = 5
        Me.cmbTema.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'edDescrizione
        '
        Me.edDescrizione.BackColor = System.Drawing.Color.Yellow
        Me.edDescrizione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edDescrizione.Location = New System.Drawing.Point(21, 45)
        Me.edDescrizione.MaxLength = 100
        Me.edDescrizione.Name = "edDescrizione"
        Me.edDescrizione.Size = New System.Drawing.Size(287, 20)
        Me.edDescrizione.TabIndex = 0
        '
        'cmbLinea
        '
        Me.cmbLinea.Location = New System.Drawing.Point(323, 217)
        Me.cmbLinea.Name = "cmbLinea"
        Me.cmbLinea.Size = New System.Drawing.Size(134, 20)
        Me.cmbLinea.TabIndex = 13
        Me.cmbLinea.TabStop = False
        Me.cmbLinea.Visible = False
        Me.cmbLinea.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(323, 72)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(58, 13)
        Me.Label19.TabIndex = 75
        Me.Label19.Text = "Collezione:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(323, 199)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(36, 13)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = "Linea:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label14.Visible = False
        '
        'edAnno
        '
        Me.edAnno.BackColor = System.Drawing.Color.Yellow
        Me.edAnno.DecimalDigits = 0
        Me.edAnno.FormatString = "#00"
        Me.edAnno.Location = New System.Drawing.Point(21, 88)
        Me.edAnno.MaxLength = 2
        Me.edAnno.Name = "edAnno"
        Me.edAnno.Size = New System.Drawing.Size(48, 20)
        Me.edAnno.TabIndex = 2
        Me.edAnno.Text = "00"
        Me.edAnno.Value = CType(0, Byte)
        Me.edAnno.ValueType = Janus.Windows.GridEX.NumericEditValueType.Byte
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(174, 72)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(52, 13)
        Me.Label18.TabIndex = 71
        Me.Label18.Text = "Stagione:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(24, 72)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(35, 13)
        Me.Label17.TabIndex = 69
        Me.Label17.Text = "Anno:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbStagione
        '
        Me.cmbStagione.BackColor = System.Drawing.Color.Yellow
        Me.cmbStagione.Location = New System.Drawing.Point(174, 88)
        Me.cmbStagione.Name = "cmbStagione"
        Me.cmbStagione.Size = New System.Drawing.Size(134, 20)
        Me.cmbStagione.TabIndex = 3
        Me.cmbStagione.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(21, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Descrizione:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(21, 113)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(37, 13)
        Me.Label22.TabIndex = 82
        Me.Label22.Text = "Tema:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(323, 27)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(40, 13)
        Me.Label21.TabIndex = 80
        Me.Label21.Text = "Uscita:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbSesso
        '
        Me.cmbSesso.BackColor = System.Drawing.Color.Yellow
        Me.cmbSesso.Location = New System.Drawing.Point(21, 174)
        Me.cmbSesso.Name = "cmbSesso"
        Me.cmbSesso.Size = New System.Drawing.Size(134, 20)
        Me.cmbSesso.TabIndex = 8
        Me.cmbSesso.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(21, 156)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Sesso:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbReparto
        '
        Me.cmbReparto.BackColor = System.Drawing.Color.Yellow
        Me.cmbReparto.Location = New System.Drawing.Point(21, 217)
        Me.cmbReparto.Name = "cmbReparto"
        Me.cmbReparto.Size = New System.Drawing.Size(134, 20)
        Me.cmbReparto.TabIndex = 11
        Me.cmbReparto.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmbOccasione
        '
        Me.cmbOccasione.Location = New System.Drawing.Point(174, 131)
        Me.cmbOccasione.Name = "cmbOccasione"
        Me.cmbOccasione.Size = New System.Drawing.Size(134, 20)
        Me.cmbOccasione.TabIndex = 6
        Me.cmbOccasione.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmbMarchio
        '
        Me.cmbMarchio.BackColor = System.Drawing.Color.Yellow
        Me.cmbMarchio.Location = New System.Drawing.Point(174, 217)
        Me.cmbMarchio.Name = "cmbMarchio"
        Me.cmbMarchio.Size = New System.Drawing.Size(134, 20)
        Me.cmbMarchio.TabIndex = 12
        Me.cmbMarchio.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmbTipologia
        '
        Me.cmbTipologia.Location = New System.Drawing.Point(323, 131)
        Me.cmbTipologia.Name = "cmbTipologia"
        Me.cmbTipologia.Size = New System.Drawing.Size(134, 20)
        Me.cmbTipologia.TabIndex = 7
        Me.cmbTipologia.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmbGruppo
        '
        Me.cmbGruppo.BackColor = System.Drawing.Color.Yellow
        Me.cmbGruppo.Location = New System.Drawing.Point(174, 174)
        Me.cmbGruppo.Name = "cmbGruppo"
        Me.cmbGruppo.Size = New System.Drawing.Size(134, 20)
        Me.cmbGruppo.TabIndex = 9
        Me.cmbGruppo.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmbFamiglia
        '
        Me.cmbFamiglia.BackColor = System.Drawing.Color.Yellow
        Me.cmbFamiglia.Location = New System.Drawing.Point(323, 174)
        Me.cmbFamiglia.Name = "cmbFamiglia"
        Me.cmbFamiglia.Size = New System.Drawing.Size(134, 20)
        Me.cmbFamiglia.TabIndex = 10
        Me.cmbFamiglia.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(174, 156)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Gruppo:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(323, 156)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 13)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Famiglia:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(21, 199)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 13)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "Reparto:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(174, 113)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Occasione:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(323, 113)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 13)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "Tipologia:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(174, 199)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(48, 13)
        Me.Label12.TabIndex = 27
        Me.Label12.Text = "Marchio:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(401, 446)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(94, 23)
        Me.btnAnnulla.TabIndex = 1
        Me.btnAnnulla.Text = "Annulla - F4"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(301, 446)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(94, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "Modifica - F10"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'frmModificaArticolo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(520, 485)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiPanel0)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmModificaArticolo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "MODIFICA ARTICOLO"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanel0.ResumeLayout(False)
        Me.uiPanel0Container.ResumeLayout(False)
        CType(Me.gArticolo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gArticolo.ResumeLayout(False)
        Me.gArticolo.PerformLayout()
        CType(Me.picArticoloPadre, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gCampiDescrittivi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gCampiDescrittivi.ResumeLayout(False)
        Me.gCampiDescrittivi.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiPanel0 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel0Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents gCampiDescrittivi As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents edDescrizione As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbTipologia As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbGruppo As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbFamiglia As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbSesso As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbReparto As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbOccasione As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbLinea As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbMarchio As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents chkContinuativo As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents edPrezzo As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnBloccaPrezzo As Janus.Windows.EditControls.UIButton
    Friend WithEvents edCosto As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edAnno As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cmbStagione As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cmbCollezione As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents gArticolo As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents cmbTema As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbUscita As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbFascia As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents lblColore As System.Windows.Forms.Label
    Friend WithEvents lblTaglia As System.Windows.Forms.Label
    Friend WithEvents lblArticolo As System.Windows.Forms.Label
    Friend WithEvents picArticoloPadre As System.Windows.Forms.PictureBox
    Friend WithEvents chkStampaInStagione As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents cmbBarcode As Janus.Windows.EditControls.UIComboBox
End Class
