Partial Class frmArticolo
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim JanusColorScheme1 As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme
        Dim cmbIva_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmArticolo))
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.VisualStyleManager1 = New Janus.Windows.Common.VisualStyleManager(Me.components)
        Me.uiPanel1 = New Janus.Windows.UI.Dock.UIPanel
        Me.uiPanel1Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.gTagliaColore = New Janus.Windows.UI.Tab.UITab
        Me.UiTabPage1 = New Janus.Windows.UI.Tab.UITabPage
        Me.cmdDelBarcode = New Janus.Windows.EditControls.UIButton
        Me.grpStatoArticolo = New Janus.Windows.EditControls.UIGroupBox
        Me.btnEliminato = New Janus.Windows.EditControls.UIRadioButton
        Me.btnDisabilitato = New Janus.Windows.EditControls.UIRadioButton
        Me.btnAttivo = New Janus.Windows.EditControls.UIRadioButton
        Me.chkContinuativo = New Janus.Windows.EditControls.UICheckBox
        Me.cmbIva = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.IvaDataSet = New DorvoRio.IvaDataSet
        Me.Label18 = New System.Windows.Forms.Label
        Me.edCMP = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbBarcode = New Janus.Windows.EditControls.UIComboBox
        Me.cmbStagione = New Janus.Windows.EditControls.UIComboBox
        Me.cmbUscita = New Janus.Windows.EditControls.UIComboBox
        Me.chkBloccoPrezzo = New Janus.Windows.EditControls.UICheckBox
        Me.lblUscita = New System.Windows.Forms.Label
        Me.lblAnno = New System.Windows.Forms.Label
        Me.edCosto = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.cmbFascia = New Janus.Windows.EditControls.UIComboBox
        Me.lblPrezzo = New System.Windows.Forms.Label
        Me.lblCollezione = New System.Windows.Forms.Label
        Me.lblBarcode = New System.Windows.Forms.Label
        Me.cmbCollezione = New Janus.Windows.EditControls.UIComboBox
        Me.edAnno = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.lblCosto = New System.Windows.Forms.Label
        Me.lblStagione = New System.Windows.Forms.Label
        Me.edPrezzo = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.lblFascia = New System.Windows.Forms.Label
        Me.cmbColore = New Janus.Windows.EditControls.UIComboBox
        Me.cmbTaglia = New Janus.Windows.EditControls.UIComboBox
        Me.lblTaglia = New System.Windows.Forms.Label
        Me.lblColore = New System.Windows.Forms.Label
        Me.UiTabPage2 = New Janus.Windows.UI.Tab.UITabPage
        Me.edNote2 = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edNote1 = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmbComposizione = New Janus.Windows.EditControls.UIComboBox
        Me.cmbModello = New Janus.Windows.EditControls.UIComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblModello = New System.Windows.Forms.Label
        Me.tabOUTLET = New Janus.Windows.UI.Tab.UITabPage
        Me.cmdAggiungiPrezzoOutlet = New Janus.Windows.EditControls.UIButton
        Me.txtOutletPrzOriginale = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtOutletPrzApplicato = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.grdElencoPrezzi = New Janus.Windows.GridEX.GridEX
        Me.gArticolo = New Janus.Windows.EditControls.UIGroupBox
        Me.chkBloccaArticolo = New Janus.Windows.EditControls.UICheckBox
        Me.cmbFornitore = New Janus.Windows.EditControls.UIComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.picArticoloPadre = New System.Windows.Forms.PictureBox
        Me.edDescrizione = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edArticolo = New Janus.Windows.GridEX.EditControls.EditBox
        Me.cmbTema = New Janus.Windows.EditControls.UIComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbLinea = New Janus.Windows.EditControls.UIComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkStampaInStagione = New Janus.Windows.EditControls.UICheckBox
        Me.lblLinea = New System.Windows.Forms.Label
        Me.cmbMarchio = New Janus.Windows.EditControls.UIComboBox
        Me.lblMarchio = New System.Windows.Forms.Label
        Me.lblTema = New System.Windows.Forms.Label
        Me.lblReparto = New System.Windows.Forms.Label
        Me.cmbReparto = New Janus.Windows.EditControls.UIComboBox
        Me.cmbOccasione = New Janus.Windows.EditControls.UIComboBox
        Me.lblOccasione = New System.Windows.Forms.Label
        Me.lblSesso = New System.Windows.Forms.Label
        Me.cmbTipologia = New Janus.Windows.EditControls.UIComboBox
        Me.cmbSesso = New Janus.Windows.EditControls.UIComboBox
        Me.lblTipologia = New System.Windows.Forms.Label
        Me.cmbGruppo = New Janus.Windows.EditControls.UIComboBox
        Me.lblFamiglia = New System.Windows.Forms.Label
        Me.lblGruppo = New System.Windows.Forms.Label
        Me.cmbFamiglia = New Janus.Windows.EditControls.UIComboBox
        Me.btnOK = New Janus.Windows.EditControls.UIButton
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton
        Me.TblIvaTableAdapter = New DorvoRio.IvaDataSetTableAdapters.tblIvaTableAdapter
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanel1.SuspendLayout()
        Me.uiPanel1Container.SuspendLayout()
        CType(Me.gTagliaColore, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gTagliaColore.SuspendLayout()
        Me.UiTabPage1.SuspendLayout()
        CType(Me.grpStatoArticolo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpStatoArticolo.SuspendLayout()
        CType(Me.cmbIva, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IvaDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiTabPage2.SuspendLayout()
        Me.tabOUTLET.SuspendLayout()
        CType(Me.grdElencoPrezzi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gArticolo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gArticolo.SuspendLayout()
        CType(Me.picArticoloPadre, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.AllowPanelDrag = False
        Me.UiPanelManager1.AllowPanelDrop = False
        Me.UiPanelManager1.AllowPanelResize = False
        Me.UiPanelManager1.ContainerControl = Me
        Me.UiPanelManager1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        Me.UiPanelManager1.VisualStyleManager = Me.VisualStyleManager1
        Me.uiPanel1.Id = New System.Guid("df631597-edc6-4a37-bf9d-dddef778a4c2")
        Me.UiPanelManager1.Panels.Add(Me.uiPanel1)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("df631597-edc6-4a37-bf9d-dddef778a4c2"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(538, 506), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("df631597-edc6-4a37-bf9d-dddef778a4c2"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'VisualStyleManager1
        '
        JanusColorScheme1.HighlightTextColor = System.Drawing.SystemColors.HighlightText
        JanusColorScheme1.Name = "Scheme0"
        JanusColorScheme1.Office2007CustomColor = System.Drawing.Color.Empty
        JanusColorScheme1.VisualStyle = Janus.Windows.Common.VisualStyle.Office2007
        Me.VisualStyleManager1.ColorSchemes.Add(JanusColorScheme1)
        '
        'uiPanel1
        '
        Me.uiPanel1.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanel1.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormStyle
        Me.uiPanel1.InnerContainer = Me.uiPanel1Container
        Me.uiPanel1.Location = New System.Drawing.Point(3, 3)
        Me.uiPanel1.Name = "uiPanel1"
        Me.uiPanel1.Size = New System.Drawing.Size(538, 506)
        Me.uiPanel1.TabIndex = 4
        Me.uiPanel1.Text = "Panel 1"
        '
        'uiPanel1Container
        '
        Me.uiPanel1Container.Controls.Add(Me.gTagliaColore)
        Me.uiPanel1Container.Controls.Add(Me.gArticolo)
        Me.uiPanel1Container.Controls.Add(Me.btnOK)
        Me.uiPanel1Container.Controls.Add(Me.btnAnnulla)
        Me.uiPanel1Container.Location = New System.Drawing.Point(1, 1)
        Me.uiPanel1Container.Name = "uiPanel1Container"
        Me.uiPanel1Container.Size = New System.Drawing.Size(536, 504)
        Me.uiPanel1Container.TabIndex = 0
        '
        'gTagliaColore
        '
        Me.gTagliaColore.Location = New System.Drawing.Point(15, 230)
        Me.gTagliaColore.Name = "gTagliaColore"
        Me.gTagliaColore.Size = New System.Drawing.Size(510, 230)
        Me.gTagliaColore.TabIndex = 4
        Me.gTagliaColore.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.UiTabPage1, Me.UiTabPage2, Me.tabOUTLET})
        Me.gTagliaColore.VisualStyleManager = Me.VisualStyleManager1
        '
        'UiTabPage1
        '
        Me.UiTabPage1.Controls.Add(Me.cmdDelBarcode)
        Me.UiTabPage1.Controls.Add(Me.grpStatoArticolo)
        Me.UiTabPage1.Controls.Add(Me.chkContinuativo)
        Me.UiTabPage1.Controls.Add(Me.cmbIva)
        Me.UiTabPage1.Controls.Add(Me.Label18)
        Me.UiTabPage1.Controls.Add(Me.edCMP)
        Me.UiTabPage1.Controls.Add(Me.Label2)
        Me.UiTabPage1.Controls.Add(Me.cmbBarcode)
        Me.UiTabPage1.Controls.Add(Me.cmbStagione)
        Me.UiTabPage1.Controls.Add(Me.cmbUscita)
        Me.UiTabPage1.Controls.Add(Me.chkBloccoPrezzo)
        Me.UiTabPage1.Controls.Add(Me.lblUscita)
        Me.UiTabPage1.Controls.Add(Me.lblAnno)
        Me.UiTabPage1.Controls.Add(Me.edCosto)
        Me.UiTabPage1.Controls.Add(Me.cmbFascia)
        Me.UiTabPage1.Controls.Add(Me.lblPrezzo)
        Me.UiTabPage1.Controls.Add(Me.lblCollezione)
        Me.UiTabPage1.Controls.Add(Me.lblBarcode)
        Me.UiTabPage1.Controls.Add(Me.cmbCollezione)
        Me.UiTabPage1.Controls.Add(Me.edAnno)
        Me.UiTabPage1.Controls.Add(Me.lblCosto)
        Me.UiTabPage1.Controls.Add(Me.lblStagione)
        Me.UiTabPage1.Controls.Add(Me.edPrezzo)
        Me.UiTabPage1.Controls.Add(Me.lblFascia)
        Me.UiTabPage1.Controls.Add(Me.cmbColore)
        Me.UiTabPage1.Controls.Add(Me.cmbTaglia)
        Me.UiTabPage1.Controls.Add(Me.lblTaglia)
        Me.UiTabPage1.Controls.Add(Me.lblColore)
        Me.UiTabPage1.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage1.Name = "UiTabPage1"
        Me.UiTabPage1.Size = New System.Drawing.Size(508, 208)
        Me.UiTabPage1.TabStop = True
        Me.UiTabPage1.Text = "Campi per Taglia/Colore"
        '
        'cmdDelBarcode
        '
        Me.cmdDelBarcode.Image = Global.DorvoRio.My.Resources.Resources.button_cancel_24
        Me.cmdDelBarcode.Location = New System.Drawing.Point(170, 105)
        Me.cmdDelBarcode.Name = "cmdDelBarcode"
        Me.cmdDelBarcode.Size = New System.Drawing.Size(25, 23)
        Me.cmdDelBarcode.TabIndex = 147
        Me.cmdDelBarcode.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        Me.cmdDelBarcode.VisualStyleManager = Me.VisualStyleManager1
        '
        'grpStatoArticolo
        '
        Me.grpStatoArticolo.BackColor = System.Drawing.Color.Transparent
        Me.grpStatoArticolo.Controls.Add(Me.btnEliminato)
        Me.grpStatoArticolo.Controls.Add(Me.btnDisabilitato)
        Me.grpStatoArticolo.Controls.Add(Me.btnAttivo)
        Me.grpStatoArticolo.Location = New System.Drawing.Point(326, 95)
        Me.grpStatoArticolo.Name = "grpStatoArticolo"
        Me.grpStatoArticolo.Size = New System.Drawing.Size(165, 95)
        Me.grpStatoArticolo.TabIndex = 146
        Me.grpStatoArticolo.Text = "Stato Articolo"
        Me.grpStatoArticolo.VisualStyleManager = Me.VisualStyleManager1
        '
        'btnEliminato
        '
        Me.btnEliminato.Location = New System.Drawing.Point(10, 70)
        Me.btnEliminato.Name = "btnEliminato"
        Me.btnEliminato.Size = New System.Drawing.Size(145, 20)
        Me.btnEliminato.TabIndex = 2
        Me.btnEliminato.Text = "Eliminato"
        Me.btnEliminato.VisualStyleManager = Me.VisualStyleManager1
        '
        'btnDisabilitato
        '
        Me.btnDisabilitato.Location = New System.Drawing.Point(10, 45)
        Me.btnDisabilitato.Name = "btnDisabilitato"
        Me.btnDisabilitato.Size = New System.Drawing.Size(145, 20)
        Me.btnDisabilitato.TabIndex = 1
        Me.btnDisabilitato.Text = "Disabilitato"
        Me.btnDisabilitato.VisualStyleManager = Me.VisualStyleManager1
        '
        'btnAttivo
        '
        Me.btnAttivo.Location = New System.Drawing.Point(10, 20)
        Me.btnAttivo.Name = "btnAttivo"
        Me.btnAttivo.Size = New System.Drawing.Size(145, 20)
        Me.btnAttivo.TabIndex = 0
        Me.btnAttivo.Text = "Attivo"
        Me.btnAttivo.VisualStyleManager = Me.VisualStyleManager1
        '
        'chkContinuativo
        '
        Me.chkContinuativo.BackColor = System.Drawing.Color.Transparent
        Me.chkContinuativo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkContinuativo.ForeColor = System.Drawing.Color.Black
        Me.chkContinuativo.Location = New System.Drawing.Point(16, 180)
        Me.chkContinuativo.Name = "chkContinuativo"
        Me.chkContinuativo.Size = New System.Drawing.Size(126, 20)
        Me.chkContinuativo.TabIndex = 145
        Me.chkContinuativo.Text = "Continuativo"
        Me.chkContinuativo.VisualStyleManager = Me.VisualStyleManager1
        '
        'cmbIva
        '
        Me.cmbIva.DataMember = "tblIva"
        Me.cmbIva.DataSource = Me.IvaDataSet
        cmbIva_DesignTimeLayout.LayoutString = resources.GetString("cmbIva_DesignTimeLayout.LayoutString")
        Me.cmbIva.DesignTimeLayout = cmbIva_DesignTimeLayout
        Me.cmbIva.DisplayMember = "des_iva"
        Me.cmbIva.Location = New System.Drawing.Point(325, 65)
        Me.cmbIva.Name = "cmbIva"
        Me.cmbIva.SelectedIndex = -1
        Me.cmbIva.SelectedItem = Nothing
        Me.cmbIva.Size = New System.Drawing.Size(144, 20)
        Me.cmbIva.TabIndex = 144
        Me.cmbIva.ValueMember = "cod_iva"
        Me.cmbIva.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        Me.cmbIva.VisualStyleManager = Me.VisualStyleManager1
        '
        'IvaDataSet
        '
        Me.IvaDataSet.DataSetName = "IvaDataSet"
        Me.IvaDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(326, 49)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(25, 13)
        Me.Label18.TabIndex = 143
        Me.Label18.Text = "Iva:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edCMP
        '
        Me.edCMP.BackColor = System.Drawing.Color.WhiteSmoke
        Me.edCMP.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edCMP.DecimalDigits = 2
        Me.edCMP.DisabledBackColor = System.Drawing.SystemColors.ControlLight
        Me.edCMP.DisabledForeColor = System.Drawing.SystemColors.ControlText
        Me.edCMP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edCMP.Location = New System.Drawing.Point(89, 66)
        Me.edCMP.Name = "edCMP"
        Me.edCMP.ReadOnly = True
        Me.edCMP.Size = New System.Drawing.Size(70, 20)
        Me.edCMP.TabIndex = 141
        Me.edCMP.TabStop = False
        Me.edCMP.Text = "0,00"
        Me.edCMP.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edCMP.VisualStyleManager = Me.VisualStyleManager1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(89, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 142
        Me.Label2.Text = "CMP:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbBarcode
        '
        Me.cmbBarcode.BackColor = System.Drawing.Color.White
        Me.cmbBarcode.DropListFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBarcode.Location = New System.Drawing.Point(15, 106)
        Me.cmbBarcode.Name = "cmbBarcode"
        Me.cmbBarcode.Size = New System.Drawing.Size(144, 20)
        Me.cmbBarcode.TabIndex = 135
        Me.cmbBarcode.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        Me.cmbBarcode.VisualStyleManager = Me.VisualStyleManager1
        '
        'cmbStagione
        '
        Me.cmbStagione.BackColor = System.Drawing.Color.White
        Me.cmbStagione.Location = New System.Drawing.Point(53, 151)
        Me.cmbStagione.Name = "cmbStagione"
        Me.cmbStagione.Size = New System.Drawing.Size(106, 20)
        Me.cmbStagione.TabIndex = 132
        Me.cmbStagione.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        Me.cmbStagione.VisualStyleManager = Me.VisualStyleManager1
        '
        'cmbUscita
        '
        Me.cmbUscita.BackColor = System.Drawing.Color.White
        Me.cmbUscita.Location = New System.Drawing.Point(206, 106)
        Me.cmbUscita.Name = "cmbUscita"
        Me.cmbUscita.Size = New System.Drawing.Size(108, 20)
        Me.cmbUscita.TabIndex = 136
        Me.cmbUscita.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        Me.cmbUscita.VisualStyleManager = Me.VisualStyleManager1
        '
        'chkBloccoPrezzo
        '
        Me.chkBloccoPrezzo.BackColor = System.Drawing.Color.Transparent
        Me.chkBloccoPrezzo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBloccoPrezzo.ForeColor = System.Drawing.Color.Black
        Me.chkBloccoPrezzo.Location = New System.Drawing.Point(242, 62)
        Me.chkBloccoPrezzo.Name = "chkBloccoPrezzo"
        Me.chkBloccoPrezzo.Size = New System.Drawing.Size(72, 28)
        Me.chkBloccoPrezzo.TabIndex = 130
        Me.chkBloccoPrezzo.Text = "Blocco Prezzo"
        Me.chkBloccoPrezzo.VisualStyleManager = Me.VisualStyleManager1
        '
        'lblUscita
        '
        Me.lblUscita.AutoSize = True
        Me.lblUscita.BackColor = System.Drawing.Color.Transparent
        Me.lblUscita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUscita.Location = New System.Drawing.Point(206, 91)
        Me.lblUscita.Name = "lblUscita"
        Me.lblUscita.Size = New System.Drawing.Size(40, 13)
        Me.lblUscita.TabIndex = 140
        Me.lblUscita.Text = "Uscita:"
        Me.lblUscita.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAnno
        '
        Me.lblAnno.AutoSize = True
        Me.lblAnno.BackColor = System.Drawing.Color.Transparent
        Me.lblAnno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnno.Location = New System.Drawing.Point(15, 135)
        Me.lblAnno.Name = "lblAnno"
        Me.lblAnno.Size = New System.Drawing.Size(35, 13)
        Me.lblAnno.TabIndex = 137
        Me.lblAnno.Text = "Anno:"
        Me.lblAnno.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edCosto
        '
        Me.edCosto.BackColor = System.Drawing.Color.Yellow
        Me.edCosto.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edCosto.DecimalDigits = 2
        Me.edCosto.DisabledBackColor = System.Drawing.SystemColors.ControlLight
        Me.edCosto.DisabledForeColor = System.Drawing.SystemColors.ControlText
        Me.edCosto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edCosto.Location = New System.Drawing.Point(15, 66)
        Me.edCosto.Name = "edCosto"
        Me.edCosto.Size = New System.Drawing.Size(70, 20)
        Me.edCosto.TabIndex = 126
        Me.edCosto.Text = "0,00"
        Me.edCosto.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edCosto.VisualStyleManager = Me.VisualStyleManager1
        '
        'cmbFascia
        '
        Me.cmbFascia.BackColor = System.Drawing.Color.White
        Me.cmbFascia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFascia.Location = New System.Drawing.Point(325, 25)
        Me.cmbFascia.Name = "cmbFascia"
        Me.cmbFascia.Size = New System.Drawing.Size(144, 20)
        Me.cmbFascia.TabIndex = 124
        Me.cmbFascia.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        Me.cmbFascia.VisualStyleManager = Me.VisualStyleManager1
        '
        'lblPrezzo
        '
        Me.lblPrezzo.AutoSize = True
        Me.lblPrezzo.BackColor = System.Drawing.Color.Transparent
        Me.lblPrezzo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrezzo.Location = New System.Drawing.Point(171, 50)
        Me.lblPrezzo.Name = "lblPrezzo"
        Me.lblPrezzo.Size = New System.Drawing.Size(42, 13)
        Me.lblPrezzo.TabIndex = 128
        Me.lblPrezzo.Text = "Prezzo:"
        Me.lblPrezzo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCollezione
        '
        Me.lblCollezione.AutoSize = True
        Me.lblCollezione.BackColor = System.Drawing.Color.Transparent
        Me.lblCollezione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCollezione.Location = New System.Drawing.Point(171, 135)
        Me.lblCollezione.Name = "lblCollezione"
        Me.lblCollezione.Size = New System.Drawing.Size(58, 13)
        Me.lblCollezione.TabIndex = 139
        Me.lblCollezione.Text = "Collezione:"
        Me.lblCollezione.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBarcode
        '
        Me.lblBarcode.AutoSize = True
        Me.lblBarcode.BackColor = System.Drawing.Color.Transparent
        Me.lblBarcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBarcode.Location = New System.Drawing.Point(15, 90)
        Me.lblBarcode.Name = "lblBarcode"
        Me.lblBarcode.Size = New System.Drawing.Size(50, 13)
        Me.lblBarcode.TabIndex = 131
        Me.lblBarcode.Text = "Barcode:"
        Me.lblBarcode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbCollezione
        '
        Me.cmbCollezione.BackColor = System.Drawing.Color.White
        Me.cmbCollezione.Location = New System.Drawing.Point(170, 151)
        Me.cmbCollezione.Name = "cmbCollezione"
        Me.cmbCollezione.Size = New System.Drawing.Size(144, 20)
        Me.cmbCollezione.TabIndex = 133
        Me.cmbCollezione.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        Me.cmbCollezione.VisualStyleManager = Me.VisualStyleManager1
        '
        'edAnno
        '
        Me.edAnno.BackColor = System.Drawing.Color.White
        Me.edAnno.DecimalDigits = 0
        Me.edAnno.FormatString = "#00"
        Me.edAnno.Location = New System.Drawing.Point(16, 151)
        Me.edAnno.MaxLength = 2
        Me.edAnno.Name = "edAnno"
        Me.edAnno.Size = New System.Drawing.Size(35, 20)
        Me.edAnno.TabIndex = 123
        Me.edAnno.Text = "00"
        Me.edAnno.Value = CType(0, Byte)
        Me.edAnno.ValueType = Janus.Windows.GridEX.NumericEditValueType.[Byte]
        Me.edAnno.VisualStyleManager = Me.VisualStyleManager1
        '
        'lblCosto
        '
        Me.lblCosto.AutoSize = True
        Me.lblCosto.BackColor = System.Drawing.Color.Transparent
        Me.lblCosto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCosto.Location = New System.Drawing.Point(15, 50)
        Me.lblCosto.Name = "lblCosto"
        Me.lblCosto.Size = New System.Drawing.Size(37, 13)
        Me.lblCosto.TabIndex = 127
        Me.lblCosto.Text = "Costo:"
        Me.lblCosto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStagione
        '
        Me.lblStagione.AutoSize = True
        Me.lblStagione.BackColor = System.Drawing.Color.Transparent
        Me.lblStagione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStagione.Location = New System.Drawing.Point(53, 135)
        Me.lblStagione.Name = "lblStagione"
        Me.lblStagione.Size = New System.Drawing.Size(52, 13)
        Me.lblStagione.TabIndex = 138
        Me.lblStagione.Text = "Stagione:"
        Me.lblStagione.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edPrezzo
        '
        Me.edPrezzo.BackColor = System.Drawing.Color.Yellow
        Me.edPrezzo.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edPrezzo.DecimalDigits = 2
        Me.edPrezzo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edPrezzo.Location = New System.Drawing.Point(170, 66)
        Me.edPrezzo.Name = "edPrezzo"
        Me.edPrezzo.Size = New System.Drawing.Size(66, 20)
        Me.edPrezzo.TabIndex = 129
        Me.edPrezzo.Text = "0,00"
        Me.edPrezzo.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edPrezzo.VisualStyleManager = Me.VisualStyleManager1
        '
        'lblFascia
        '
        Me.lblFascia.AutoSize = True
        Me.lblFascia.BackColor = System.Drawing.Color.Transparent
        Me.lblFascia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFascia.Location = New System.Drawing.Point(322, 9)
        Me.lblFascia.Name = "lblFascia"
        Me.lblFascia.Size = New System.Drawing.Size(41, 13)
        Me.lblFascia.TabIndex = 134
        Me.lblFascia.Text = "Fascia:"
        Me.lblFascia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbColore
        '
        Me.cmbColore.BackColor = System.Drawing.Color.Yellow
        Me.cmbColore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbColore.Location = New System.Drawing.Point(170, 25)
        Me.cmbColore.Name = "cmbColore"
        Me.cmbColore.Size = New System.Drawing.Size(144, 20)
        Me.cmbColore.StateStyles.DisabledFormatStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmbColore.StateStyles.DisabledFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbColore.TabIndex = 121
        Me.cmbColore.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        Me.cmbColore.VisualStyleManager = Me.VisualStyleManager1
        '
        'cmbTaglia
        '
        Me.cmbTaglia.BackColor = System.Drawing.Color.Yellow
        Me.cmbTaglia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTaglia.Location = New System.Drawing.Point(15, 25)
        Me.cmbTaglia.Name = "cmbTaglia"
        Me.cmbTaglia.Size = New System.Drawing.Size(144, 20)
        Me.cmbTaglia.StateStyles.DisabledFormatStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmbTaglia.StateStyles.DisabledFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbTaglia.TabIndex = 120
        Me.cmbTaglia.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        Me.cmbTaglia.VisualStyleManager = Me.VisualStyleManager1
        '
        'lblTaglia
        '
        Me.lblTaglia.AutoSize = True
        Me.lblTaglia.BackColor = System.Drawing.Color.Transparent
        Me.lblTaglia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaglia.Location = New System.Drawing.Point(15, 9)
        Me.lblTaglia.Name = "lblTaglia"
        Me.lblTaglia.Size = New System.Drawing.Size(39, 13)
        Me.lblTaglia.TabIndex = 122
        Me.lblTaglia.Text = "Taglia:"
        Me.lblTaglia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblColore
        '
        Me.lblColore.AutoSize = True
        Me.lblColore.BackColor = System.Drawing.Color.Transparent
        Me.lblColore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColore.Location = New System.Drawing.Point(171, 9)
        Me.lblColore.Name = "lblColore"
        Me.lblColore.Size = New System.Drawing.Size(40, 13)
        Me.lblColore.TabIndex = 125
        Me.lblColore.Text = "Colore:"
        Me.lblColore.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UiTabPage2
        '
        Me.UiTabPage2.Controls.Add(Me.edNote2)
        Me.UiTabPage2.Controls.Add(Me.edNote1)
        Me.UiTabPage2.Controls.Add(Me.Label8)
        Me.UiTabPage2.Controls.Add(Me.Label7)
        Me.UiTabPage2.Controls.Add(Me.cmbComposizione)
        Me.UiTabPage2.Controls.Add(Me.cmbModello)
        Me.UiTabPage2.Controls.Add(Me.Label6)
        Me.UiTabPage2.Controls.Add(Me.lblModello)
        Me.UiTabPage2.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage2.Name = "UiTabPage2"
        Me.UiTabPage2.Size = New System.Drawing.Size(508, 208)
        Me.UiTabPage2.TabStop = True
        Me.UiTabPage2.Text = "Dati Privati"
        '
        'edNote2
        '
        Me.edNote2.Location = New System.Drawing.Point(80, 136)
        Me.edNote2.MaxLength = 100
        Me.edNote2.Multiline = True
        Me.edNote2.Name = "edNote2"
        Me.edNote2.Size = New System.Drawing.Size(415, 50)
        Me.edNote2.TabIndex = 96
        '
        'edNote1
        '
        Me.edNote1.Location = New System.Drawing.Point(80, 81)
        Me.edNote1.MaxLength = 100
        Me.edNote1.Multiline = True
        Me.edNote1.Name = "edNote1"
        Me.edNote1.Size = New System.Drawing.Size(415, 45)
        Me.edNote1.TabIndex = 95
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(10, 141)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(39, 13)
        Me.Label8.TabIndex = 94
        Me.Label8.Text = "Note2:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(10, 81)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 13)
        Me.Label7.TabIndex = 93
        Me.Label7.Text = "Note1:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbComposizione
        '
        Me.cmbComposizione.BackColor = System.Drawing.Color.White
        Me.cmbComposizione.Location = New System.Drawing.Point(80, 50)
        Me.cmbComposizione.Name = "cmbComposizione"
        Me.cmbComposizione.Size = New System.Drawing.Size(415, 20)
        Me.cmbComposizione.TabIndex = 92
        Me.cmbComposizione.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        Me.cmbComposizione.VisualStyleManager = Me.VisualStyleManager1
        '
        'cmbModello
        '
        Me.cmbModello.BackColor = System.Drawing.Color.White
        Me.cmbModello.Location = New System.Drawing.Point(80, 21)
        Me.cmbModello.Name = "cmbModello"
        Me.cmbModello.Size = New System.Drawing.Size(415, 20)
        Me.cmbModello.TabIndex = 91
        Me.cmbModello.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        Me.cmbModello.VisualStyleManager = Me.VisualStyleManager1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(10, 54)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 13)
        Me.Label6.TabIndex = 90
        Me.Label6.Text = "Composiz.:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblModello
        '
        Me.lblModello.AutoSize = True
        Me.lblModello.BackColor = System.Drawing.Color.Transparent
        Me.lblModello.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModello.Location = New System.Drawing.Point(10, 25)
        Me.lblModello.Name = "lblModello"
        Me.lblModello.Size = New System.Drawing.Size(47, 13)
        Me.lblModello.TabIndex = 89
        Me.lblModello.Text = "Modello:"
        Me.lblModello.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tabOUTLET
        '
        Me.tabOUTLET.Controls.Add(Me.cmdAggiungiPrezzoOutlet)
        Me.tabOUTLET.Controls.Add(Me.txtOutletPrzOriginale)
        Me.tabOUTLET.Controls.Add(Me.Label9)
        Me.tabOUTLET.Controls.Add(Me.Label10)
        Me.tabOUTLET.Controls.Add(Me.txtOutletPrzApplicato)
        Me.tabOUTLET.Controls.Add(Me.grdElencoPrezzi)
        Me.tabOUTLET.Location = New System.Drawing.Point(1, 21)
        Me.tabOUTLET.Name = "tabOUTLET"
        Me.tabOUTLET.Size = New System.Drawing.Size(508, 208)
        Me.tabOUTLET.TabStop = True
        Me.tabOUTLET.Text = "Dati OUTLET"
        '
        'cmdAggiungiPrezzoOutlet
        '
        Me.cmdAggiungiPrezzoOutlet.Location = New System.Drawing.Point(375, 5)
        Me.cmdAggiungiPrezzoOutlet.Name = "cmdAggiungiPrezzoOutlet"
        Me.cmdAggiungiPrezzoOutlet.Size = New System.Drawing.Size(65, 30)
        Me.cmdAggiungiPrezzoOutlet.TabIndex = 134
        Me.cmdAggiungiPrezzoOutlet.Text = "Aggiungi"
        '
        'txtOutletPrzOriginale
        '
        Me.txtOutletPrzOriginale.BackColor = System.Drawing.Color.Yellow
        Me.txtOutletPrzOriginale.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutletPrzOriginale.DecimalDigits = 2
        Me.txtOutletPrzOriginale.DisabledBackColor = System.Drawing.SystemColors.ControlLight
        Me.txtOutletPrzOriginale.DisabledForeColor = System.Drawing.SystemColors.ControlText
        Me.txtOutletPrzOriginale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutletPrzOriginale.Location = New System.Drawing.Point(90, 10)
        Me.txtOutletPrzOriginale.Name = "txtOutletPrzOriginale"
        Me.txtOutletPrzOriginale.Size = New System.Drawing.Size(70, 20)
        Me.txtOutletPrzOriginale.TabIndex = 130
        Me.txtOutletPrzOriginale.Text = "0,00"
        Me.txtOutletPrzOriginale.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtOutletPrzOriginale.VisualStyleManager = Me.VisualStyleManager1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(175, 15)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(75, 13)
        Me.Label9.TabIndex = 132
        Me.Label9.Text = "Prz. Applicato:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(15, 15)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 13)
        Me.Label10.TabIndex = 131
        Me.Label10.Text = "Prz. Originale:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtOutletPrzApplicato
        '
        Me.txtOutletPrzApplicato.BackColor = System.Drawing.Color.Yellow
        Me.txtOutletPrzApplicato.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutletPrzApplicato.DecimalDigits = 2
        Me.txtOutletPrzApplicato.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutletPrzApplicato.Location = New System.Drawing.Point(250, 10)
        Me.txtOutletPrzApplicato.Name = "txtOutletPrzApplicato"
        Me.txtOutletPrzApplicato.Size = New System.Drawing.Size(66, 20)
        Me.txtOutletPrzApplicato.TabIndex = 133
        Me.txtOutletPrzApplicato.Text = "0,00"
        Me.txtOutletPrzApplicato.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtOutletPrzApplicato.VisualStyleManager = Me.VisualStyleManager1
        '
        'grdElencoPrezzi
        '
        Me.grdElencoPrezzi.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.grdElencoPrezzi.Location = New System.Drawing.Point(10, 50)
        Me.grdElencoPrezzi.Name = "grdElencoPrezzi"
        Me.grdElencoPrezzi.Size = New System.Drawing.Size(490, 150)
        Me.grdElencoPrezzi.TabIndex = 0
        '
        'gArticolo
        '
        Me.gArticolo.BackColor = System.Drawing.Color.Transparent
        Me.gArticolo.Controls.Add(Me.chkBloccaArticolo)
        Me.gArticolo.Controls.Add(Me.cmbFornitore)
        Me.gArticolo.Controls.Add(Me.Label4)
        Me.gArticolo.Controls.Add(Me.picArticoloPadre)
        Me.gArticolo.Controls.Add(Me.edDescrizione)
        Me.gArticolo.Controls.Add(Me.edArticolo)
        Me.gArticolo.Controls.Add(Me.cmbTema)
        Me.gArticolo.Controls.Add(Me.Label1)
        Me.gArticolo.Controls.Add(Me.cmbLinea)
        Me.gArticolo.Controls.Add(Me.Label3)
        Me.gArticolo.Controls.Add(Me.chkStampaInStagione)
        Me.gArticolo.Controls.Add(Me.lblLinea)
        Me.gArticolo.Controls.Add(Me.cmbMarchio)
        Me.gArticolo.Controls.Add(Me.lblMarchio)
        Me.gArticolo.Controls.Add(Me.lblTema)
        Me.gArticolo.Controls.Add(Me.lblReparto)
        Me.gArticolo.Controls.Add(Me.cmbReparto)
        Me.gArticolo.Controls.Add(Me.cmbOccasione)
        Me.gArticolo.Controls.Add(Me.lblOccasione)
        Me.gArticolo.Controls.Add(Me.lblSesso)
        Me.gArticolo.Controls.Add(Me.cmbTipologia)
        Me.gArticolo.Controls.Add(Me.cmbSesso)
        Me.gArticolo.Controls.Add(Me.lblTipologia)
        Me.gArticolo.Controls.Add(Me.cmbGruppo)
        Me.gArticolo.Controls.Add(Me.lblFamiglia)
        Me.gArticolo.Controls.Add(Me.lblGruppo)
        Me.gArticolo.Controls.Add(Me.cmbFamiglia)
        Me.gArticolo.FrameStyle = Janus.Windows.EditControls.FrameStyle.None
        Me.gArticolo.Location = New System.Drawing.Point(1, 3)
        Me.gArticolo.Name = "gArticolo"
        Me.gArticolo.Size = New System.Drawing.Size(527, 235)
        Me.gArticolo.TabIndex = 2
        Me.gArticolo.Text = "Campi per Articolo"
        Me.gArticolo.VisualStyleManager = Me.VisualStyleManager1
        '
        'chkBloccaArticolo
        '
        Me.chkBloccaArticolo.BackColor = System.Drawing.Color.Transparent
        Me.chkBloccaArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBloccaArticolo.ForeColor = System.Drawing.Color.Black
        Me.chkBloccaArticolo.Location = New System.Drawing.Point(223, 196)
        Me.chkBloccaArticolo.Name = "chkBloccaArticolo"
        Me.chkBloccaArticolo.Size = New System.Drawing.Size(119, 24)
        Me.chkBloccaArticolo.TabIndex = 12
        Me.chkBloccaArticolo.Text = "Blocca modifiche"
        Me.chkBloccaArticolo.VisualStyleManager = Me.VisualStyleManager1
        '
        'cmbFornitore
        '
        Me.cmbFornitore.Location = New System.Drawing.Point(34, 197)
        Me.cmbFornitore.Name = "cmbFornitore"
        Me.cmbFornitore.Size = New System.Drawing.Size(144, 20)
        Me.cmbFornitore.TabIndex = 113
        Me.cmbFornitore.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        Me.cmbFornitore.VisualStyleManager = Me.VisualStyleManager1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(34, 183)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 13)
        Me.Label4.TabIndex = 114
        Me.Label4.Text = "Fornitore"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picArticoloPadre
        '
        Me.picArticoloPadre.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picArticoloPadre.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picArticoloPadre.Image = Global.DorvoRio.My.Resources.Resources.users_24
        Me.picArticoloPadre.Location = New System.Drawing.Point(491, 35)
        Me.picArticoloPadre.Name = "picArticoloPadre"
        Me.picArticoloPadre.Size = New System.Drawing.Size(28, 28)
        Me.picArticoloPadre.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picArticoloPadre.TabIndex = 112
        Me.picArticoloPadre.TabStop = False
        Me.picArticoloPadre.Visible = False
        '
        'edDescrizione
        '
        Me.edDescrizione.BackColor = System.Drawing.Color.Yellow
        Me.edDescrizione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edDescrizione.Location = New System.Drawing.Point(189, 38)
        Me.edDescrizione.MaxLength = 100
        Me.edDescrizione.Name = "edDescrizione"
        Me.edDescrizione.Size = New System.Drawing.Size(299, 20)
        Me.edDescrizione.TabIndex = 1
        Me.edDescrizione.VisualStyleManager = Me.VisualStyleManager1
        '
        'edArticolo
        '
        Me.edArticolo.BackColor = System.Drawing.Color.Yellow
        Me.edArticolo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.edArticolo.DisabledBackColor = System.Drawing.Color.WhiteSmoke
        Me.edArticolo.DisabledForeColor = System.Drawing.SystemColors.ControlText
        Me.edArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edArticolo.Location = New System.Drawing.Point(34, 38)
        Me.edArticolo.MaxLength = 9
        Me.edArticolo.Name = "edArticolo"
        Me.edArticolo.Size = New System.Drawing.Size(144, 20)
        Me.edArticolo.TabIndex = 0
        Me.edArticolo.VisualStyleManager = Me.VisualStyleManager1
        '
        'cmbTema
        '
        Me.cmbTema.Location = New System.Drawing.Point(189, 161)
        Me.cmbTema.Name = "cmbTema"
        Me.cmbTema.Size = New System.Drawing.Size(144, 20)
        Me.cmbTema.TabIndex = 9
        Me.cmbTema.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        Me.cmbTema.VisualStyleManager = Me.VisualStyleManager1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(34, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Articolo:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbLinea
        '
        Me.cmbLinea.Location = New System.Drawing.Point(344, 121)
        Me.cmbLinea.Name = "cmbLinea"
        Me.cmbLinea.Size = New System.Drawing.Size(144, 20)
        Me.cmbLinea.TabIndex = 7
        Me.cmbLinea.TabStop = False
        Me.cmbLinea.Visible = False
        Me.cmbLinea.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        Me.cmbLinea.VisualStyleManager = Me.VisualStyleManager1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(190, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 13)
        Me.Label3.TabIndex = 88
        Me.Label3.Text = "Descrizione:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkStampaInStagione
        '
        Me.chkStampaInStagione.BackColor = System.Drawing.Color.Transparent
        Me.chkStampaInStagione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkStampaInStagione.ForeColor = System.Drawing.Color.Black
        Me.chkStampaInStagione.Location = New System.Drawing.Point(348, 193)
        Me.chkStampaInStagione.Name = "chkStampaInStagione"
        Me.chkStampaInStagione.Size = New System.Drawing.Size(176, 30)
        Me.chkStampaInStagione.TabIndex = 11
        Me.chkStampaInStagione.Text = "inserisci sempre in stampe Stagionali"
        Me.chkStampaInStagione.VisualStyleManager = Me.VisualStyleManager1
        '
        'lblLinea
        '
        Me.lblLinea.AutoSize = True
        Me.lblLinea.BackColor = System.Drawing.Color.Transparent
        Me.lblLinea.Location = New System.Drawing.Point(342, 105)
        Me.lblLinea.Name = "lblLinea"
        Me.lblLinea.Size = New System.Drawing.Size(36, 13)
        Me.lblLinea.TabIndex = 101
        Me.lblLinea.Text = "Linea:"
        Me.lblLinea.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLinea.Visible = False
        '
        'cmbMarchio
        '
        Me.cmbMarchio.BackColor = System.Drawing.Color.White
        Me.cmbMarchio.Location = New System.Drawing.Point(34, 80)
        Me.cmbMarchio.Name = "cmbMarchio"
        Me.cmbMarchio.Size = New System.Drawing.Size(144, 20)
        Me.cmbMarchio.TabIndex = 2
        Me.cmbMarchio.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        Me.cmbMarchio.VisualStyleManager = Me.VisualStyleManager1
        '
        'lblMarchio
        '
        Me.lblMarchio.AutoSize = True
        Me.lblMarchio.BackColor = System.Drawing.Color.Transparent
        Me.lblMarchio.Location = New System.Drawing.Point(34, 63)
        Me.lblMarchio.Name = "lblMarchio"
        Me.lblMarchio.Size = New System.Drawing.Size(48, 13)
        Me.lblMarchio.TabIndex = 103
        Me.lblMarchio.Text = "Marchio:"
        Me.lblMarchio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTema
        '
        Me.lblTema.AutoSize = True
        Me.lblTema.BackColor = System.Drawing.Color.Transparent
        Me.lblTema.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTema.Location = New System.Drawing.Point(190, 145)
        Me.lblTema.Name = "lblTema"
        Me.lblTema.Size = New System.Drawing.Size(37, 13)
        Me.lblTema.TabIndex = 110
        Me.lblTema.Text = "Tema:"
        Me.lblTema.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblReparto
        '
        Me.lblReparto.AutoSize = True
        Me.lblReparto.BackColor = System.Drawing.Color.Transparent
        Me.lblReparto.Location = New System.Drawing.Point(190, 63)
        Me.lblReparto.Name = "lblReparto"
        Me.lblReparto.Size = New System.Drawing.Size(48, 13)
        Me.lblReparto.TabIndex = 105
        Me.lblReparto.Text = "Reparto:"
        Me.lblReparto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbReparto
        '
        Me.cmbReparto.BackColor = System.Drawing.Color.White
        Me.cmbReparto.Location = New System.Drawing.Point(189, 80)
        Me.cmbReparto.Name = "cmbReparto"
        Me.cmbReparto.Size = New System.Drawing.Size(144, 20)
        Me.cmbReparto.TabIndex = 3
        Me.cmbReparto.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        Me.cmbReparto.VisualStyleManager = Me.VisualStyleManager1
        '
        'cmbOccasione
        '
        Me.cmbOccasione.Location = New System.Drawing.Point(344, 161)
        Me.cmbOccasione.Name = "cmbOccasione"
        Me.cmbOccasione.Size = New System.Drawing.Size(144, 20)
        Me.cmbOccasione.TabIndex = 10
        Me.cmbOccasione.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        Me.cmbOccasione.VisualStyleManager = Me.VisualStyleManager1
        '
        'lblOccasione
        '
        Me.lblOccasione.AutoSize = True
        Me.lblOccasione.BackColor = System.Drawing.Color.Transparent
        Me.lblOccasione.Location = New System.Drawing.Point(342, 145)
        Me.lblOccasione.Name = "lblOccasione"
        Me.lblOccasione.Size = New System.Drawing.Size(61, 13)
        Me.lblOccasione.TabIndex = 104
        Me.lblOccasione.Text = "Occasione:"
        Me.lblOccasione.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSesso
        '
        Me.lblSesso.AutoSize = True
        Me.lblSesso.BackColor = System.Drawing.Color.Transparent
        Me.lblSesso.Location = New System.Drawing.Point(342, 63)
        Me.lblSesso.Name = "lblSesso"
        Me.lblSesso.Size = New System.Drawing.Size(39, 13)
        Me.lblSesso.TabIndex = 99
        Me.lblSesso.Text = "Sesso:"
        Me.lblSesso.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbTipologia
        '
        Me.cmbTipologia.Location = New System.Drawing.Point(34, 161)
        Me.cmbTipologia.Name = "cmbTipologia"
        Me.cmbTipologia.Size = New System.Drawing.Size(144, 20)
        Me.cmbTipologia.TabIndex = 8
        Me.cmbTipologia.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        Me.cmbTipologia.VisualStyleManager = Me.VisualStyleManager1
        '
        'cmbSesso
        '
        Me.cmbSesso.BackColor = System.Drawing.Color.White
        Me.cmbSesso.Location = New System.Drawing.Point(344, 80)
        Me.cmbSesso.Name = "cmbSesso"
        Me.cmbSesso.Size = New System.Drawing.Size(144, 20)
        Me.cmbSesso.TabIndex = 4
        Me.cmbSesso.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        Me.cmbSesso.VisualStyleManager = Me.VisualStyleManager1
        '
        'lblTipologia
        '
        Me.lblTipologia.AutoSize = True
        Me.lblTipologia.BackColor = System.Drawing.Color.Transparent
        Me.lblTipologia.Location = New System.Drawing.Point(34, 145)
        Me.lblTipologia.Name = "lblTipologia"
        Me.lblTipologia.Size = New System.Drawing.Size(53, 13)
        Me.lblTipologia.TabIndex = 102
        Me.lblTipologia.Text = "Tipologia:"
        Me.lblTipologia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbGruppo
        '
        Me.cmbGruppo.BackColor = System.Drawing.Color.White
        Me.cmbGruppo.Location = New System.Drawing.Point(34, 121)
        Me.cmbGruppo.Name = "cmbGruppo"
        Me.cmbGruppo.Size = New System.Drawing.Size(144, 20)
        Me.cmbGruppo.TabIndex = 5
        Me.cmbGruppo.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        Me.cmbGruppo.VisualStyleManager = Me.VisualStyleManager1
        '
        'lblFamiglia
        '
        Me.lblFamiglia.AutoSize = True
        Me.lblFamiglia.BackColor = System.Drawing.Color.Transparent
        Me.lblFamiglia.Location = New System.Drawing.Point(190, 105)
        Me.lblFamiglia.Name = "lblFamiglia"
        Me.lblFamiglia.Size = New System.Drawing.Size(48, 13)
        Me.lblFamiglia.TabIndex = 100
        Me.lblFamiglia.Text = "Famiglia:"
        Me.lblFamiglia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblGruppo
        '
        Me.lblGruppo.AutoSize = True
        Me.lblGruppo.BackColor = System.Drawing.Color.Transparent
        Me.lblGruppo.Location = New System.Drawing.Point(34, 105)
        Me.lblGruppo.Name = "lblGruppo"
        Me.lblGruppo.Size = New System.Drawing.Size(45, 13)
        Me.lblGruppo.TabIndex = 92
        Me.lblGruppo.Text = "Gruppo:"
        Me.lblGruppo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbFamiglia
        '
        Me.cmbFamiglia.BackColor = System.Drawing.Color.White
        Me.cmbFamiglia.Location = New System.Drawing.Point(189, 121)
        Me.cmbFamiglia.Name = "cmbFamiglia"
        Me.cmbFamiglia.Size = New System.Drawing.Size(144, 20)
        Me.cmbFamiglia.TabIndex = 6
        Me.cmbFamiglia.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        Me.cmbFamiglia.VisualStyleManager = Me.VisualStyleManager1
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = Global.DorvoRio.My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(305, 467)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "Salva - F10"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        Me.btnOK.VisualStyleManager = Me.VisualStyleManager1
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.Image = Global.DorvoRio.My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(410, 467)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 23)
        Me.btnAnnulla.TabIndex = 1
        Me.btnAnnulla.Text = "Annulla - F4"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        Me.btnAnnulla.VisualStyleManager = Me.VisualStyleManager1
        '
        'TblIvaTableAdapter
        '
        Me.TblIvaTableAdapter.ClearBeforeFill = True
        '
        'frmArticolo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(544, 512)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmArticolo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "NUOVO ARTICOLO"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanel1.ResumeLayout(False)
        Me.uiPanel1Container.ResumeLayout(False)
        CType(Me.gTagliaColore, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gTagliaColore.ResumeLayout(False)
        Me.UiTabPage1.ResumeLayout(False)
        Me.UiTabPage1.PerformLayout()
        CType(Me.grpStatoArticolo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpStatoArticolo.ResumeLayout(False)
        CType(Me.cmbIva, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IvaDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiTabPage2.ResumeLayout(False)
        Me.UiTabPage2.PerformLayout()
        Me.tabOUTLET.ResumeLayout(False)
        Me.tabOUTLET.PerformLayout()
        CType(Me.grdElencoPrezzi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gArticolo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gArticolo.ResumeLayout(False)
        Me.gArticolo.PerformLayout()
        CType(Me.picArticoloPadre, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents VisualStyleManager1 As Janus.Windows.Common.VisualStyleManager
    Friend WithEvents uiPanel1 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel1Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents gTagliaColore As Janus.Windows.UI.Tab.UITab
    Friend WithEvents UiTabPage1 As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents cmdDelBarcode As Janus.Windows.EditControls.UIButton
    Friend WithEvents grpStatoArticolo As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents btnEliminato As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents btnDisabilitato As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents btnAttivo As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents cmbIva As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents IvaDataSet As DorvoRio.IvaDataSet
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents edCMP As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbStagione As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbUscita As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents lblUscita As System.Windows.Forms.Label
    Friend WithEvents lblAnno As System.Windows.Forms.Label
    Friend WithEvents cmbFascia As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents lblPrezzo As System.Windows.Forms.Label
    Friend WithEvents lblCollezione As System.Windows.Forms.Label
    Friend WithEvents lblBarcode As System.Windows.Forms.Label
    Friend WithEvents cmbCollezione As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents edAnno As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents lblCosto As System.Windows.Forms.Label
    Friend WithEvents lblStagione As System.Windows.Forms.Label
    Friend WithEvents lblFascia As System.Windows.Forms.Label
    Friend WithEvents cmbColore As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbTaglia As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents lblTaglia As System.Windows.Forms.Label
    Friend WithEvents lblColore As System.Windows.Forms.Label
    Friend WithEvents UiTabPage2 As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents edNote2 As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents edNote1 As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbComposizione As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbModello As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblModello As System.Windows.Forms.Label
    Friend WithEvents tabOUTLET As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents cmdAggiungiPrezzoOutlet As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents grdElencoPrezzi As Janus.Windows.GridEX.GridEX
    Friend WithEvents gArticolo As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents cmbFornitore As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents picArticoloPadre As System.Windows.Forms.PictureBox
    Friend WithEvents edDescrizione As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents edArticolo As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents cmbTema As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbLinea As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkStampaInStagione As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents lblLinea As System.Windows.Forms.Label
    Friend WithEvents cmbMarchio As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents lblMarchio As System.Windows.Forms.Label
    Friend WithEvents lblTema As System.Windows.Forms.Label
    Friend WithEvents lblReparto As System.Windows.Forms.Label
    Friend WithEvents cmbReparto As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbOccasione As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents lblOccasione As System.Windows.Forms.Label
    Friend WithEvents lblSesso As System.Windows.Forms.Label
    Friend WithEvents cmbTipologia As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbSesso As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents lblTipologia As System.Windows.Forms.Label
    Friend WithEvents cmbGruppo As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents lblFamiglia As System.Windows.Forms.Label
    Friend WithEvents lblGruppo As System.Windows.Forms.Label
    Friend WithEvents cmbFamiglia As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents TblIvaTableAdapter As DorvoRio.IvaDataSetTableAdapters.tblIvaTableAdapter

End Class
