<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNuovoArticolo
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
        Me.uiPanel1 = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanel1Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.btnOK = New Janus.Windows.EditControls.UIButton()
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
        Me.cmbReparto = New Janus.Windows.EditControls.UIComboBox()
        Me.cmbOccasione = New Janus.Windows.EditControls.UIComboBox()
        Me.cmbMarchio = New Janus.Windows.EditControls.UIComboBox()
        Me.cmbTipologia = New Janus.Windows.EditControls.UIComboBox()
        Me.cmbGruppo = New Janus.Windows.EditControls.UIComboBox()
        Me.cmbFamiglia = New Janus.Windows.EditControls.UIComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton()
        Me.gArticolo = New Janus.Windows.EditControls.UIGroupBox()
        Me.chkStampaInStagione = New Janus.Windows.EditControls.UICheckBox()
        Me.edBarcode = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.cmbColore = New Janus.Windows.EditControls.UIComboBox()
        Me.cmbTaglia = New Janus.Windows.EditControls.UIComboBox()
        Me.edArticolo = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.cmbFascia = New Janus.Windows.EditControls.UIComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.edCosto = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.chkContinuativo = New Janus.Windows.EditControls.UICheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.edPrezzo = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanel1.SuspendLayout()
        Me.uiPanel1Container.SuspendLayout()
        CType(Me.gCampiDescrittivi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gCampiDescrittivi.SuspendLayout()
        CType(Me.gArticolo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gArticolo.SuspendLayout()
        Me.SuspendLayout()
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.UiPanelManager1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        Me.uiPanel1.Id = New System.Guid("df631597-edc6-4a37-bf9d-dddef778a4c2")
        Me.UiPanelManager1.Panels.Add(Me.uiPanel1)
        '
        'Design Time Panel Info:
        '
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("df631597-edc6-4a37-bf9d-dddef778a4c2"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(514, 480), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("df631597-edc6-4a37-bf9d-dddef778a4c2"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiPanel1
        '
        Me.uiPanel1.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanel1.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormatStyle
        Me.uiPanel1.InnerContainer = Me.uiPanel1Container
        Me.uiPanel1.Location = New System.Drawing.Point(3, 3)
        Me.uiPanel1.Name = "uiPanel1"
        Me.uiPanel1.Size = New System.Drawing.Size(514, 480)
        Me.uiPanel1.TabIndex = 4
        Me.uiPanel1.Text = "Panel 1"
        '
        'uiPanel1Container
        '
        Me.uiPanel1Container.Controls.Add(Me.btnOK)
        Me.uiPanel1Container.Controls.Add(Me.gCampiDescrittivi)
        Me.uiPanel1Container.Controls.Add(Me.btnAnnulla)
        Me.uiPanel1Container.Controls.Add(Me.gArticolo)
        Me.uiPanel1Container.Location = New System.Drawing.Point(1, 1)
        Me.uiPanel1Container.Name = "uiPanel1Container"
        Me.uiPanel1Container.Size = New System.Drawing.Size(512, 478)
        Me.uiPanel1Container.TabIndex = 0
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(281, 441)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "Salva - F10"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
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
        Me.gCampiDescrittivi.Controls.Add(Me.cmbReparto)
        Me.gCampiDescrittivi.Controls.Add(Me.cmbOccasione)
        Me.gCampiDescrittivi.Controls.Add(Me.cmbMarchio)
        Me.gCampiDescrittivi.Controls.Add(Me.cmbTipologia)
        Me.gCampiDescrittivi.Controls.Add(Me.cmbGruppo)
        Me.gCampiDescrittivi.Controls.Add(Me.cmbFamiglia)
        Me.gCampiDescrittivi.Controls.Add(Me.Label5)
        Me.gCampiDescrittivi.Controls.Add(Me.Label6)
        Me.gCampiDescrittivi.Controls.Add(Me.Label10)
        Me.gCampiDescrittivi.Controls.Add(Me.Label4)
        Me.gCampiDescrittivi.Controls.Add(Me.Label2)
        Me.gCampiDescrittivi.Controls.Add(Me.Label13)
        Me.gCampiDescrittivi.Controls.Add(Me.Label12)
        Me.gCampiDescrittivi.Location = New System.Drawing.Point(14, 175)
        Me.gCampiDescrittivi.Name = "gCampiDescrittivi"
        Me.gCampiDescrittivi.Size = New System.Drawing.Size(483, 249)
        Me.gCampiDescrittivi.TabIndex = 3
        Me.gCampiDescrittivi.Text = "Campi Comuni"
        '
        'cmbUscita
        '
        Me.cmbUscita.BackColor = System.Drawing.Color.White
        Me.cmbUscita.Location = New System.Drawing.Point(320, 43)
        Me.cmbUscita.Name = "cmbUscita"
        Me.cmbUscita.Size = New System.Drawing.Size(134, 20)
        Me.cmbUscita.TabIndex = 1
        Me.cmbUscita.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmbCollezione
        '
        Me.cmbCollezione.BackColor = System.Drawing.Color.White
        Me.cmbCollezione.Location = New System.Drawing.Point(320, 88)
        Me.cmbCollezione.Name = "cmbCollezione"
        Me.cmbCollezione.Size = New System.Drawing.Size(134, 20)
        Me.cmbCollezione.TabIndex = 4
        Me.cmbCollezione.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmbTema
        '
        Me.cmbTema.Location = New System.Drawing.Point(18, 129)
        Me.cmbTema.Name = "cmbTema"
        Me.cmbTema.Size = New System.Drawing.Size(134, 20)
        Me.cmbTema.TabIndex = 5
        Me.cmbTema.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'edDescrizione
        '
        Me.edDescrizione.BackColor = System.Drawing.Color.Yellow
        Me.edDescrizione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edDescrizione.Location = New System.Drawing.Point(18, 43)
        Me.edDescrizione.MaxLength = 100
        Me.edDescrizione.Name = "edDescrizione"
        Me.edDescrizione.Size = New System.Drawing.Size(287, 20)
        Me.edDescrizione.TabIndex = 0
        '
        'cmbLinea
        '
        Me.cmbLinea.Location = New System.Drawing.Point(320, 215)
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
        Me.Label19.Location = New System.Drawing.Point(320, 70)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(58, 13)
        Me.Label19.TabIndex = 108
        Me.Label19.Text = "Collezione:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(320, 197)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(36, 13)
        Me.Label14.TabIndex = 101
        Me.Label14.Text = "Linea:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label14.Visible = False
        '
        'edAnno
        '
        Me.edAnno.BackColor = System.Drawing.Color.Yellow
        Me.edAnno.DecimalDigits = 0
        Me.edAnno.FormatString = "#00"
        Me.edAnno.Location = New System.Drawing.Point(18, 88)
        Me.edAnno.MaxLength = 2
        Me.edAnno.Name = "edAnno"
        Me.edAnno.Size = New System.Drawing.Size(48, 20)
        Me.edAnno.TabIndex = 2
        Me.edAnno.Text = ""
        Me.edAnno.Value = CType(0, Byte)
        Me.edAnno.ValueType = Janus.Windows.GridEX.NumericEditValueType.[Byte]
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(171, 70)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(52, 13)
        Me.Label18.TabIndex = 107
        Me.Label18.Text = "Stagione:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(18, 70)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(35, 13)
        Me.Label17.TabIndex = 106
        Me.Label17.Text = "Anno:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbStagione
        '
        Me.cmbStagione.BackColor = System.Drawing.Color.Yellow
        Me.cmbStagione.Location = New System.Drawing.Point(171, 88)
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
        Me.Label3.Location = New System.Drawing.Point(18, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 13)
        Me.Label3.TabIndex = 88
        Me.Label3.Text = "Descrizione:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(18, 111)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(37, 13)
        Me.Label22.TabIndex = 110
        Me.Label22.Text = "Tema:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(320, 25)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(40, 13)
        Me.Label21.TabIndex = 109
        Me.Label21.Text = "Uscita:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbSesso
        '
        Me.cmbSesso.BackColor = System.Drawing.Color.Yellow
        Me.cmbSesso.Location = New System.Drawing.Point(18, 172)
        Me.cmbSesso.Name = "cmbSesso"
        Me.cmbSesso.Size = New System.Drawing.Size(134, 20)
        Me.cmbSesso.TabIndex = 8
        Me.cmbSesso.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmbReparto
        '
        Me.cmbReparto.BackColor = System.Drawing.Color.Yellow
        Me.cmbReparto.Location = New System.Drawing.Point(18, 215)
        Me.cmbReparto.Name = "cmbReparto"
        Me.cmbReparto.Size = New System.Drawing.Size(134, 20)
        Me.cmbReparto.TabIndex = 11
        Me.cmbReparto.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmbOccasione
        '
        Me.cmbOccasione.Location = New System.Drawing.Point(171, 129)
        Me.cmbOccasione.Name = "cmbOccasione"
        Me.cmbOccasione.Size = New System.Drawing.Size(134, 20)
        Me.cmbOccasione.TabIndex = 6
        Me.cmbOccasione.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmbMarchio
        '
        Me.cmbMarchio.BackColor = System.Drawing.Color.Yellow
        Me.cmbMarchio.Location = New System.Drawing.Point(171, 215)
        Me.cmbMarchio.Name = "cmbMarchio"
        Me.cmbMarchio.Size = New System.Drawing.Size(134, 20)
        Me.cmbMarchio.TabIndex = 12
        Me.cmbMarchio.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmbTipologia
        '
        Me.cmbTipologia.Location = New System.Drawing.Point(320, 129)
        Me.cmbTipologia.Name = "cmbTipologia"
        Me.cmbTipologia.Size = New System.Drawing.Size(134, 20)
        Me.cmbTipologia.TabIndex = 7
        Me.cmbTipologia.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmbGruppo
        '
        Me.cmbGruppo.BackColor = System.Drawing.Color.Yellow
        Me.cmbGruppo.Location = New System.Drawing.Point(171, 172)
        Me.cmbGruppo.Name = "cmbGruppo"
        Me.cmbGruppo.Size = New System.Drawing.Size(134, 20)
        Me.cmbGruppo.TabIndex = 9
        Me.cmbGruppo.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmbFamiglia
        '
        Me.cmbFamiglia.BackColor = System.Drawing.Color.Yellow
        Me.cmbFamiglia.Location = New System.Drawing.Point(320, 172)
        Me.cmbFamiglia.Name = "cmbFamiglia"
        Me.cmbFamiglia.Size = New System.Drawing.Size(134, 20)
        Me.cmbFamiglia.TabIndex = 10
        Me.cmbFamiglia.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(171, 154)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 13)
        Me.Label5.TabIndex = 92
        Me.Label5.Text = "Gruppo:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(18, 154)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 99
        Me.Label6.Text = "Sesso:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(320, 154)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 13)
        Me.Label10.TabIndex = 100
        Me.Label10.Text = "Famiglia:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(18, 197)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 13)
        Me.Label4.TabIndex = 105
        Me.Label4.Text = "Reparto:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(171, 111)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 104
        Me.Label2.Text = "Occasione:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(320, 111)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 13)
        Me.Label13.TabIndex = 102
        Me.Label13.Text = "Tipologia:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(171, 197)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(48, 13)
        Me.Label12.TabIndex = 103
        Me.Label12.Text = "Marchio:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(386, 441)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 23)
        Me.btnAnnulla.TabIndex = 1
        Me.btnAnnulla.Text = "Annulla - F4"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'gArticolo
        '
        Me.gArticolo.BackColor = System.Drawing.Color.Transparent
        Me.gArticolo.Controls.Add(Me.chkStampaInStagione)
        Me.gArticolo.Controls.Add(Me.edBarcode)
        Me.gArticolo.Controls.Add(Me.cmbColore)
        Me.gArticolo.Controls.Add(Me.cmbTaglia)
        Me.gArticolo.Controls.Add(Me.edArticolo)
        Me.gArticolo.Controls.Add(Me.cmbFascia)
        Me.gArticolo.Controls.Add(Me.Label16)
        Me.gArticolo.Controls.Add(Me.Label20)
        Me.gArticolo.Controls.Add(Me.Label1)
        Me.gArticolo.Controls.Add(Me.edCosto)
        Me.gArticolo.Controls.Add(Me.chkContinuativo)
        Me.gArticolo.Controls.Add(Me.Label9)
        Me.gArticolo.Controls.Add(Me.Label8)
        Me.gArticolo.Controls.Add(Me.Label15)
        Me.gArticolo.Controls.Add(Me.Label11)
        Me.gArticolo.Controls.Add(Me.edPrezzo)
        Me.gArticolo.Location = New System.Drawing.Point(14, 9)
        Me.gArticolo.Name = "gArticolo"
        Me.gArticolo.Size = New System.Drawing.Size(483, 163)
        Me.gArticolo.TabIndex = 2
        Me.gArticolo.Text = "Campi Articolo"
        '
        'chkStampaInStagione
        '
        Me.chkStampaInStagione.BackColor = System.Drawing.Color.Transparent
        Me.chkStampaInStagione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkStampaInStagione.ForeColor = System.Drawing.Color.Black
        Me.chkStampaInStagione.Location = New System.Drawing.Point(334, 129)
        Me.chkStampaInStagione.Name = "chkStampaInStagione"
        Me.chkStampaInStagione.Size = New System.Drawing.Size(126, 20)
        Me.chkStampaInStagione.TabIndex = 8
        Me.chkStampaInStagione.Text = "Stampa Stagionale"
        '
        'edBarcode
        '
        Me.edBarcode.BackColor = System.Drawing.Color.Yellow
        Me.edBarcode.DecimalDigits = 0
        Me.edBarcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edBarcode.FormatMask = Janus.Windows.GridEX.NumericEditFormatMask.[Integer]
        Me.edBarcode.Location = New System.Drawing.Point(21, 129)
        Me.edBarcode.MaxLength = 13
        Me.edBarcode.Name = "edBarcode"
        Me.edBarcode.Size = New System.Drawing.Size(134, 20)
        Me.edBarcode.TabIndex = 5
        Me.edBarcode.Text = "8"
        Me.edBarcode.TextAlignment = Janus.Windows.GridEX.TextAlignment.Near
        Me.edBarcode.Value = CType(8UL, ULong)
        Me.edBarcode.ValueType = Janus.Windows.GridEX.NumericEditValueType.UInt64
        '
        'cmbColore
        '
        Me.cmbColore.BackColor = System.Drawing.Color.White
        Me.cmbColore.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbColore.Location = New System.Drawing.Point(326, 39)
        Me.cmbColore.Name = "cmbColore"
        Me.cmbColore.Size = New System.Drawing.Size(134, 20)
        Me.cmbColore.TabIndex = 2
        Me.cmbColore.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmbTaglia
        '
        Me.cmbTaglia.BackColor = System.Drawing.Color.White
        Me.cmbTaglia.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbTaglia.Location = New System.Drawing.Point(174, 38)
        Me.cmbTaglia.Name = "cmbTaglia"
        Me.cmbTaglia.Size = New System.Drawing.Size(134, 20)
        Me.cmbTaglia.TabIndex = 1
        Me.cmbTaglia.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'edArticolo
        '
        Me.edArticolo.BackColor = System.Drawing.Color.White
        Me.edArticolo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.edArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edArticolo.Location = New System.Drawing.Point(21, 39)
        Me.edArticolo.MaxLength = 9
        Me.edArticolo.Name = "edArticolo"
        Me.edArticolo.Size = New System.Drawing.Size(134, 20)
        Me.edArticolo.TabIndex = 0
        '
        'cmbFascia
        '
        Me.cmbFascia.BackColor = System.Drawing.Color.Yellow
        Me.cmbFascia.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbFascia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFascia.Location = New System.Drawing.Point(174, 129)
        Me.cmbFascia.Name = "cmbFascia"
        Me.cmbFascia.Size = New System.Drawing.Size(134, 20)
        Me.cmbFascia.TabIndex = 6
        Me.cmbFascia.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(21, 113)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(50, 13)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "Barcode:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(174, 113)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(41, 13)
        Me.Label20.TabIndex = 7
        Me.Label20.Text = "Fascia:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'edCosto
        '
        Me.edCosto.BackColor = System.Drawing.Color.White
        Me.edCosto.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edCosto.DecimalDigits = 2
        Me.edCosto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edCosto.Location = New System.Drawing.Point(21, 84)
        Me.edCosto.Name = "edCosto"
        Me.edCosto.Size = New System.Drawing.Size(134, 20)
        Me.edCosto.TabIndex = 3
        Me.edCosto.Text = "0,00"
        Me.edCosto.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'chkContinuativo
        '
        Me.chkContinuativo.BackColor = System.Drawing.Color.Transparent
        Me.chkContinuativo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkContinuativo.ForeColor = System.Drawing.Color.Black
        Me.chkContinuativo.Location = New System.Drawing.Point(334, 84)
        Me.chkContinuativo.Name = "chkContinuativo"
        Me.chkContinuativo.Size = New System.Drawing.Size(126, 20)
        Me.chkContinuativo.TabIndex = 7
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
        Me.Label9.TabIndex = 2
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
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Taglia:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(174, 68)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(42, 13)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Prezzo:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(21, 68)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(37, 13)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Costo:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edPrezzo
        '
        Me.edPrezzo.BackColor = System.Drawing.Color.White
        Me.edPrezzo.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edPrezzo.DecimalDigits = 2
        Me.edPrezzo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edPrezzo.Location = New System.Drawing.Point(174, 84)
        Me.edPrezzo.Name = "edPrezzo"
        Me.edPrezzo.Size = New System.Drawing.Size(134, 20)
        Me.edPrezzo.TabIndex = 4
        Me.edPrezzo.Text = "0,00"
        Me.edPrezzo.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'frmNuovoArticolo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(520, 486)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNuovoArticolo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "NUOVO ARTICOLO"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanel1.ResumeLayout(False)
        Me.uiPanel1Container.ResumeLayout(False)
        CType(Me.gCampiDescrittivi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gCampiDescrittivi.ResumeLayout(False)
        Me.gCampiDescrittivi.PerformLayout()
        CType(Me.gArticolo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gArticolo.ResumeLayout(False)
        Me.gArticolo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents gArticolo As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents edArticolo As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents cmbFascia As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents edCosto As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents chkContinuativo As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents edPrezzo As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents gCampiDescrittivi As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents uiPanel1 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel1Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents cmbColore As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbTaglia As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbUscita As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbCollezione As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbTema As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents edDescrizione As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents cmbLinea As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents edAnno As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmbStagione As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cmbSesso As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbReparto As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbOccasione As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbMarchio As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbTipologia As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbGruppo As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbFamiglia As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents edBarcode As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents chkStampaInStagione As Janus.Windows.EditControls.UICheckBox
End Class
