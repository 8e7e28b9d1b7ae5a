Partial Class viewFatture
    Inherits DorvoRio.viewBase

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout
        Dim JanusColorScheme1 As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme
        GridEXLayout2 = New Janus.Windows.GridEX.GridEXLayout
        Dim Label23 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(viewFatture))
        Me.gbDestinazione = New Janus.Windows.EditControls.UIGroupBox
        Me.cmbIva = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.IvaDataSet = New DorvoRio.IvaDataSet
        Me.VisualStyleManager1 = New Janus.Windows.Common.VisualStyleManager(Me.components)
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.edIDClienteDestinatario = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edRagSocDestinatario = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edFaxDestinatario = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.edTelDestinatario = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.edCFDestinatario = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.edPaeseDestinatario = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edProvinciaDestinatario = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edCAPDestinatario = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edCittaDestinatario = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edPIVADestinatario = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edIndirizzoDestinatario = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.gbMittente = New Janus.Windows.EditControls.UIGroupBox
        Me.edNegozioMittente = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.edClienteMittente = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edPaeseMittente = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edProvinciaMittente = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edCapMittente = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edCittaMittente = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edIndirizzoMittente = New Janus.Windows.GridEX.EditControls.EditBox
        Me.lblRagSociale = New System.Windows.Forms.Label
        Me.lblIndirizzo = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Negozio = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.NumTrasfNeg = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.DataTrasferimento = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.gDatiTrasferimento = New Janus.Windows.EditControls.UIGroupBox
        Me.edPrefissoFattNegozio = New Janus.Windows.GridEX.EditControls.EditBox
        Me.ccDataFatt = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.edNumFatt = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.btnEsci = New Janus.Windows.EditControls.UIButton
        Me.btnConferma = New Janus.Windows.EditControls.UIButton
        Me.Esci = New Janus.Windows.UI.CommandBars.UICommand("Esci")
        Me.Conferma = New Janus.Windows.UI.CommandBars.UICommand("Conferma")
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox
        Me.gridArticoli = New Janus.Windows.GridEX.GridEX
        Me.ScontoRiga = New Janus.Windows.UI.CommandBars.UICommand("ScontoRiga")
        Me.ScontoRighe = New Janus.Windows.UI.CommandBars.UICommand("ScontoRighe")
        Me.CancellaRigaGrid = New Janus.Windows.UI.CommandBars.UICommand("CancellaRiga")
        Me.Importo = New Janus.Windows.UI.CommandBars.UICommand("Importo")
        Me.ScontoRiga1 = New Janus.Windows.UI.CommandBars.UICommand("ScontoRiga")
        Me.Separator1 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Separator2 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.ScontoRighe1 = New Janus.Windows.UI.CommandBars.UICommand("ScontoRighe")
        Me.CancellaRiga1 = New Janus.Windows.UI.CommandBars.UICommand("CancellaRiga")
        Me.Separator3 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Importo1 = New Janus.Windows.UI.CommandBars.UICommand("Importo")
        Me.grTestata = New Janus.Windows.EditControls.UIGroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.edTotaleImponibile = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.edTotaleIVA = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.lblTotale = New System.Windows.Forms.Label
        Me.edNrCapi = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.edTotale = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.comSelezionaCodice = New Janus.Windows.UI.CommandBars.UICommand("comSelezionaCodice")
        Me.Separator4 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.comSelezionaCodice1 = New Janus.Windows.UI.CommandBars.UICommand("comSelezionaCodice")
        Me.Label28 = New System.Windows.Forms.Label
        Me.edNote = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Separator5 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Separator6 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.ImportaLista = New Janus.Windows.UI.CommandBars.UICommand("ImportaLista")
        Me.ImportaLista1 = New Janus.Windows.UI.CommandBars.UICommand("ImportaLista")
        Me.dlgApriFileBarcode = New System.Windows.Forms.OpenFileDialog
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox
        Me.edDataDocumento = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edIDNegozioDocumento = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edIDDocumentoT = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edNumeroDocumentoOrigine = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edTipoDocumentoOrigine = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.DatiClienteDaAna = New Janus.Windows.UI.CommandBars.UICommand("DatiClienteDaAna")
        Me.DatiClienteMan = New Janus.Windows.UI.CommandBars.UICommand("DatiClienteMan")
        Me.UiCommandBar1 = New Janus.Windows.UI.CommandBars.UICommandBar
        Me.ClienteDaAna1 = New Janus.Windows.UI.CommandBars.UICommand("DatiClienteDaAna")
        Me.Separator7 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.ClienteMan1 = New Janus.Windows.UI.CommandBars.UICommand("DatiClienteMan")
        Me.TblIvaTableAdapter = New DorvoRio.IvaDataSetTableAdapters.tblIvaTableAdapter
        Label23 = New System.Windows.Forms.Label
        CType(Me.cmdViewManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TopRebar1.SuspendLayout()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdViewMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanelProva, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanelProva.SuspendLayout()
        Me.uiPanelProvaContainer.SuspendLayout()
        CType(Me.gbDestinazione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDestinazione.SuspendLayout()
        CType(Me.cmbIva, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IvaDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gbMittente, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbMittente.SuspendLayout()
        CType(Me.gDatiTrasferimento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gDatiTrasferimento.SuspendLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.gridArticoli, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grTestata, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grTestata.SuspendLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        CType(Me.UiCommandBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdViewManager
        '
        Me.cmdViewManager.CommandBars.AddRange(New Janus.Windows.UI.CommandBars.UICommandBar() {Me.UiCommandBar1})
        Me.cmdViewManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.Esci, Me.Conferma, Me.ScontoRiga, Me.ScontoRighe, Me.CancellaRigaGrid, Me.Importo, Me.comSelezionaCodice, Me.ImportaLista, Me.DatiClienteDaAna, Me.DatiClienteMan})
        Me.cmdViewManager.VisualStyleManager = Me.VisualStyleManager1
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.DefaultPanelSettings.ActiveCaptionMode = Janus.Windows.UI.Dock.ActiveCaptionMode.HighlightIcon
        Me.UiPanelManager1.DefaultPanelSettings.AutoHideButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.CaptionDoubleClickAction = Janus.Windows.UI.Dock.CaptionDoubleClickAction.Maximize
        Me.UiPanelManager1.DefaultPanelSettings.CaptionStyle = Janus.Windows.UI.Dock.PanelCaptionStyle.VisualStudio
        Me.UiPanelManager1.DefaultPanelSettings.CloseButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormDisplayLayout
        Me.UiPanelManager1.TabbedMdiSettings.ShowCloseButton = False
        Me.UiPanelManager1.VisualStyleManager = Me.VisualStyleManager1
        '
        'uiPanelProva
        '
        Me.uiPanelProva.Id = New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelProva)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(978, 474), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("21236ae7-86b9-407e-ba03-8377e7cff2fd"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("7adec758-e713-4369-b0ba-579ab3a34af9"), Janus.Windows.UI.Dock.PanelGroupStyle.DocumentWorkspace, True, New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'TopRebar1
        '
        Me.TopRebar1.CommandBars.AddRange(New Janus.Windows.UI.CommandBars.UICommandBar() {Me.UiCommandBar1})
        Me.TopRebar1.Controls.Add(Me.UiCommandBar1)
        Me.TopRebar1.Size = New System.Drawing.Size(984, 56)
        Me.TopRebar1.Controls.SetChildIndex(Me.UiCommandBar1, 0)
        Me.TopRebar1.Controls.SetChildIndex(Me.cmdViewMain, 0)
        '
        'LeftRebar1
        '
        Me.LeftRebar1.Size = New System.Drawing.Size(0, 536)
        '
        'BottomRebar1
        '
        Me.BottomRebar1.Location = New System.Drawing.Point(0, 536)
        Me.BottomRebar1.Size = New System.Drawing.Size(984, 0)
        '
        'RightRebar1
        '
        Me.RightRebar1.Location = New System.Drawing.Point(984, 0)
        Me.RightRebar1.Size = New System.Drawing.Size(0, 536)
        '
        'cmdViewMain
        '
        Me.cmdViewMain.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.ScontoRiga1, Me.Separator1, Me.ScontoRighe1, Me.Separator2, Me.CancellaRiga1, Me.Separator3, Me.Importo1, Me.Separator4, Me.comSelezionaCodice1, Me.Separator5, Me.Separator6, Me.ImportaLista1})
        Me.cmdViewMain.Location = New System.Drawing.Point(0, 28)
        Me.cmdViewMain.RowIndex = 1
        Me.cmdViewMain.Size = New System.Drawing.Size(984, 28)
        Me.cmdViewMain.Visible = False
        '
        'uiPanelProva
        '
        Me.uiPanelProva.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.uiPanelProva.Location = New System.Drawing.Point(3, 59)
        Me.uiPanelProva.Size = New System.Drawing.Size(978, 474)
        Me.uiPanelProva.Text = "Fattura"
        '
        'uiPanelProvaContainer
        '
        Me.uiPanelProvaContainer.Controls.Add(Me.UiGroupBox2)
        Me.uiPanelProvaContainer.Controls.Add(Me.edNote)
        Me.uiPanelProvaContainer.Controls.Add(Me.UiGroupBox1)
        Me.uiPanelProvaContainer.Controls.Add(Me.Label28)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnEsci)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnConferma)
        Me.uiPanelProvaContainer.Controls.Add(Me.gDatiTrasferimento)
        Me.uiPanelProvaContainer.Controls.Add(Me.gbMittente)
        Me.uiPanelProvaContainer.Controls.Add(Me.gbDestinazione)
        Me.uiPanelProvaContainer.Controls.Add(Me.grTestata)
        Me.uiPanelProvaContainer.Size = New System.Drawing.Size(976, 450)
        '
        'Label23
        '
        Label23.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Label23.AutoSize = True
        Label23.BackColor = System.Drawing.Color.Transparent
        Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label23.Location = New System.Drawing.Point(3, 15)
        Label23.Name = "Label23"
        Label23.Size = New System.Drawing.Size(37, 13)
        Label23.TabIndex = 53
        Label23.Text = "Capi: "
        Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gbDestinazione
        '
        Me.gbDestinazione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbDestinazione.BackColor = System.Drawing.Color.Transparent
        Me.gbDestinazione.Controls.Add(Me.cmbIva)
        Me.gbDestinazione.Controls.Add(Me.Label21)
        Me.gbDestinazione.Controls.Add(Me.Label20)
        Me.gbDestinazione.Controls.Add(Me.edIDClienteDestinatario)
        Me.gbDestinazione.Controls.Add(Me.edRagSocDestinatario)
        Me.gbDestinazione.Controls.Add(Me.edFaxDestinatario)
        Me.gbDestinazione.Controls.Add(Me.Label19)
        Me.gbDestinazione.Controls.Add(Me.edTelDestinatario)
        Me.gbDestinazione.Controls.Add(Me.Label12)
        Me.gbDestinazione.Controls.Add(Me.edCFDestinatario)
        Me.gbDestinazione.Controls.Add(Me.Label11)
        Me.gbDestinazione.Controls.Add(Me.Label6)
        Me.gbDestinazione.Controls.Add(Me.edPaeseDestinatario)
        Me.gbDestinazione.Controls.Add(Me.edProvinciaDestinatario)
        Me.gbDestinazione.Controls.Add(Me.edCAPDestinatario)
        Me.gbDestinazione.Controls.Add(Me.edCittaDestinatario)
        Me.gbDestinazione.Controls.Add(Me.edPIVADestinatario)
        Me.gbDestinazione.Controls.Add(Me.edIndirizzoDestinatario)
        Me.gbDestinazione.Controls.Add(Me.Label7)
        Me.gbDestinazione.Controls.Add(Me.Label9)
        Me.gbDestinazione.Controls.Add(Me.Label5)
        Me.gbDestinazione.Controls.Add(Me.Label10)
        Me.gbDestinazione.Controls.Add(Me.Label8)
        Me.gbDestinazione.Controls.Add(Me.Label18)
        Me.gbDestinazione.Location = New System.Drawing.Point(270, 0)
        Me.gbDestinazione.Name = "gbDestinazione"
        Me.gbDestinazione.Size = New System.Drawing.Size(560, 196)
        Me.gbDestinazione.TabIndex = 2
        Me.gbDestinazione.Text = "Intestatario"
        Me.gbDestinazione.VisualStyleManager = Me.VisualStyleManager1
        '
        'cmbIva
        '
        Me.cmbIva.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        Me.cmbIva.DataMember = "tblIva"
        Me.cmbIva.DataSource = Me.IvaDataSet
        GridEXLayout1.LayoutString = resources.GetString("cmbIva_DesignTimeLayout.LayoutString")
        Me.cmbIva.DesignTimeLayout = GridEXLayout1
        Me.cmbIva.DisplayMember = "des_iva"
        Me.cmbIva.Location = New System.Drawing.Point(396, 45)
        Me.cmbIva.Name = "cmbIva"
        Me.cmbIva.ReadOnly = True
        Me.cmbIva.SelectedIndex = -1
        Me.cmbIva.SelectedItem = Nothing
        Me.cmbIva.Size = New System.Drawing.Size(153, 21)
        Me.cmbIva.TabIndex = 89
        Me.cmbIva.ValueMember = "cod_iva"
        Me.cmbIva.VisualStyleManager = Me.VisualStyleManager1
        '
        'IvaDataSet
        '
        Me.IvaDataSet.DataSetName = "IvaDataSet"
        Me.IvaDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'VisualStyleManager1
        '
        JanusColorScheme1.HighlightTextColor = System.Drawing.SystemColors.HighlightText
        JanusColorScheme1.Name = "Scheme0"
        JanusColorScheme1.Office2007CustomColor = System.Drawing.Color.Empty
        JanusColorScheme1.VisualStyle = Janus.Windows.Common.VisualStyle.Office2003
        Me.VisualStyleManager1.ColorSchemes.Add(JanusColorScheme1)
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(367, 49)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(23, 13)
        Me.Label21.TabIndex = 88
        Me.Label21.Text = "Iva"
        '
        'Label20
        '
        Me.Label20.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(482, 19)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(25, 13)
        Me.Label20.TabIndex = 86
        Me.Label20.Text = "- ID"
        '
        'edIDClienteDestinatario
        '
        Me.edIDClienteDestinatario.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edIDClienteDestinatario.Location = New System.Drawing.Point(507, 16)
        Me.edIDClienteDestinatario.MaxLength = 50
        Me.edIDClienteDestinatario.Name = "edIDClienteDestinatario"
        Me.edIDClienteDestinatario.ReadOnly = True
        Me.edIDClienteDestinatario.Size = New System.Drawing.Size(42, 21)
        Me.edIDClienteDestinatario.TabIndex = 85
        Me.edIDClienteDestinatario.VisualStyleManager = Me.VisualStyleManager1
        '
        'edRagSocDestinatario
        '
        Me.edRagSocDestinatario.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edRagSocDestinatario.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edRagSocDestinatario.ButtonFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edRagSocDestinatario.Location = New System.Drawing.Point(55, 16)
        Me.edRagSocDestinatario.MaxLength = 150
        Me.edRagSocDestinatario.Name = "edRagSocDestinatario"
        Me.edRagSocDestinatario.ReadOnly = True
        Me.edRagSocDestinatario.Size = New System.Drawing.Size(426, 21)
        Me.edRagSocDestinatario.TabIndex = 84
        Me.edRagSocDestinatario.VisualStyleManager = Me.VisualStyleManager1
        '
        'edFaxDestinatario
        '
        Me.edFaxDestinatario.Location = New System.Drawing.Point(231, 84)
        Me.edFaxDestinatario.MaxLength = 50
        Me.edFaxDestinatario.Name = "edFaxDestinatario"
        Me.edFaxDestinatario.ReadOnly = True
        Me.edFaxDestinatario.Size = New System.Drawing.Size(127, 21)
        Me.edFaxDestinatario.TabIndex = 82
        Me.edFaxDestinatario.VisualStyleManager = Me.VisualStyleManager1
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(198, 88)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(25, 13)
        Me.Label19.TabIndex = 83
        Me.Label19.Text = "Fax"
        '
        'edTelDestinatario
        '
        Me.edTelDestinatario.BackColor = System.Drawing.Color.White
        Me.edTelDestinatario.Location = New System.Drawing.Point(55, 85)
        Me.edTelDestinatario.MaxLength = 50
        Me.edTelDestinatario.Name = "edTelDestinatario"
        Me.edTelDestinatario.ReadOnly = True
        Me.edTelDestinatario.Size = New System.Drawing.Size(127, 21)
        Me.edTelDestinatario.TabIndex = 70
        Me.edTelDestinatario.VisualStyleManager = Me.VisualStyleManager1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(5, 89)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(25, 13)
        Me.Label12.TabIndex = 81
        Me.Label12.Text = "Tel."
        '
        'edCFDestinatario
        '
        Me.edCFDestinatario.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edCFDestinatario.ButtonFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edCFDestinatario.Location = New System.Drawing.Point(231, 45)
        Me.edCFDestinatario.MaxLength = 50
        Me.edCFDestinatario.Name = "edCFDestinatario"
        Me.edCFDestinatario.ReadOnly = True
        Me.edCFDestinatario.Size = New System.Drawing.Size(127, 21)
        Me.edCFDestinatario.TabIndex = 72
        Me.edCFDestinatario.VisualStyleManager = Me.VisualStyleManager1
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(199, 49)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(28, 13)
        Me.Label11.TabIndex = 79
        Me.Label11.Text = "C.F."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(5, 168)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 13)
        Me.Label6.TabIndex = 77
        Me.Label6.Text = "Prov."
        '
        'edPaeseDestinatario
        '
        Me.edPaeseDestinatario.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edPaeseDestinatario.Location = New System.Drawing.Point(169, 164)
        Me.edPaeseDestinatario.MaxLength = 50
        Me.edPaeseDestinatario.Name = "edPaeseDestinatario"
        Me.edPaeseDestinatario.ReadOnly = True
        Me.edPaeseDestinatario.Size = New System.Drawing.Size(380, 21)
        Me.edPaeseDestinatario.TabIndex = 69
        Me.edPaeseDestinatario.VisualStyleManager = Me.VisualStyleManager1
        '
        'edProvinciaDestinatario
        '
        Me.edProvinciaDestinatario.Location = New System.Drawing.Point(54, 164)
        Me.edProvinciaDestinatario.MaxLength = 20
        Me.edProvinciaDestinatario.Name = "edProvinciaDestinatario"
        Me.edProvinciaDestinatario.ReadOnly = True
        Me.edProvinciaDestinatario.Size = New System.Drawing.Size(60, 21)
        Me.edProvinciaDestinatario.TabIndex = 67
        Me.edProvinciaDestinatario.VisualStyleManager = Me.VisualStyleManager1
        '
        'edCAPDestinatario
        '
        Me.edCAPDestinatario.Location = New System.Drawing.Point(54, 139)
        Me.edCAPDestinatario.MaxLength = 20
        Me.edCAPDestinatario.Name = "edCAPDestinatario"
        Me.edCAPDestinatario.ReadOnly = True
        Me.edCAPDestinatario.Size = New System.Drawing.Size(60, 21)
        Me.edCAPDestinatario.TabIndex = 66
        Me.edCAPDestinatario.VisualStyleManager = Me.VisualStyleManager1
        '
        'edCittaDestinatario
        '
        Me.edCittaDestinatario.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edCittaDestinatario.Location = New System.Drawing.Point(169, 139)
        Me.edCittaDestinatario.MaxLength = 50
        Me.edCittaDestinatario.Name = "edCittaDestinatario"
        Me.edCittaDestinatario.ReadOnly = True
        Me.edCittaDestinatario.Size = New System.Drawing.Size(380, 21)
        Me.edCittaDestinatario.TabIndex = 68
        Me.edCittaDestinatario.VisualStyleManager = Me.VisualStyleManager1
        '
        'edPIVADestinatario
        '
        Me.edPIVADestinatario.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edPIVADestinatario.ButtonFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edPIVADestinatario.Location = New System.Drawing.Point(55, 45)
        Me.edPIVADestinatario.MaxLength = 50
        Me.edPIVADestinatario.Name = "edPIVADestinatario"
        Me.edPIVADestinatario.ReadOnly = True
        Me.edPIVADestinatario.Size = New System.Drawing.Size(127, 21)
        Me.edPIVADestinatario.TabIndex = 71
        Me.edPIVADestinatario.VisualStyleManager = Me.VisualStyleManager1
        '
        'edIndirizzoDestinatario
        '
        Me.edIndirizzoDestinatario.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edIndirizzoDestinatario.Location = New System.Drawing.Point(55, 112)
        Me.edIndirizzoDestinatario.MaxLength = 150
        Me.edIndirizzoDestinatario.Name = "edIndirizzoDestinatario"
        Me.edIndirizzoDestinatario.ReadOnly = True
        Me.edIndirizzoDestinatario.Size = New System.Drawing.Size(494, 21)
        Me.edIndirizzoDestinatario.TabIndex = 65
        Me.edIndirizzoDestinatario.VisualStyleManager = Me.VisualStyleManager1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(5, 143)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(27, 13)
        Me.Label7.TabIndex = 76
        Me.Label7.Text = "CAP"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(5, 116)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(47, 13)
        Me.Label9.TabIndex = 72
        Me.Label9.Text = "Indirizzo"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(118, 168)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 13)
        Me.Label5.TabIndex = 74
        Me.Label5.Text = "Nazione"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(5, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(51, 13)
        Me.Label10.TabIndex = 71
        Me.Label10.Text = "Rag.Soc."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(118, 143)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(30, 13)
        Me.Label8.TabIndex = 73
        Me.Label8.Text = "Città"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(7, 49)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(34, 13)
        Me.Label18.TabIndex = 75
        Me.Label18.Text = "P.IVA"
        '
        'gbMittente
        '
        Me.gbMittente.BackColor = System.Drawing.Color.Transparent
        Me.gbMittente.Controls.Add(Me.edNegozioMittente)
        Me.gbMittente.Controls.Add(Me.Label22)
        Me.gbMittente.Controls.Add(Me.edClienteMittente)
        Me.gbMittente.Controls.Add(Me.edPaeseMittente)
        Me.gbMittente.Controls.Add(Me.edProvinciaMittente)
        Me.gbMittente.Controls.Add(Me.edCapMittente)
        Me.gbMittente.Controls.Add(Me.edCittaMittente)
        Me.gbMittente.Controls.Add(Me.edIndirizzoMittente)
        Me.gbMittente.Controls.Add(Me.lblRagSociale)
        Me.gbMittente.Controls.Add(Me.lblIndirizzo)
        Me.gbMittente.Controls.Add(Me.Label4)
        Me.gbMittente.Controls.Add(Me.Label1)
        Me.gbMittente.Controls.Add(Me.Label3)
        Me.gbMittente.Controls.Add(Me.Label2)
        Me.gbMittente.Location = New System.Drawing.Point(6, 0)
        Me.gbMittente.Name = "gbMittente"
        Me.gbMittente.Size = New System.Drawing.Size(258, 150)
        Me.gbMittente.TabIndex = 0
        Me.gbMittente.Text = "Cedente"
        Me.gbMittente.VisualStyleManager = Me.VisualStyleManager1
        '
        'edNegozioMittente
        '
        Me.edNegozioMittente.BackColor = System.Drawing.Color.White
        Me.edNegozioMittente.Location = New System.Drawing.Point(49, 124)
        Me.edNegozioMittente.MaxLength = 50
        Me.edNegozioMittente.Name = "edNegozioMittente"
        Me.edNegozioMittente.ReadOnly = True
        Me.edNegozioMittente.Size = New System.Drawing.Size(203, 21)
        Me.edNegozioMittente.TabIndex = 29
        Me.edNegozioMittente.TabStop = False
        Me.edNegozioMittente.VisualStyleManager = Me.VisualStyleManager1
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(2, 127)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(45, 13)
        Me.Label22.TabIndex = 30
        Me.Label22.Text = "Negozio"
        '
        'edClienteMittente
        '
        Me.edClienteMittente.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edClienteMittente.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edClienteMittente.Location = New System.Drawing.Point(49, 13)
        Me.edClienteMittente.MaxLength = 150
        Me.edClienteMittente.Name = "edClienteMittente"
        Me.edClienteMittente.ReadOnly = True
        Me.edClienteMittente.Size = New System.Drawing.Size(203, 22)
        Me.edClienteMittente.TabIndex = 28
        Me.edClienteMittente.TabStop = False
        Me.edClienteMittente.VisualStyleManager = Me.VisualStyleManager1
        '
        'edPaeseMittente
        '
        Me.edPaeseMittente.BackColor = System.Drawing.Color.White
        Me.edPaeseMittente.Location = New System.Drawing.Point(49, 102)
        Me.edPaeseMittente.MaxLength = 50
        Me.edPaeseMittente.Name = "edPaeseMittente"
        Me.edPaeseMittente.ReadOnly = True
        Me.edPaeseMittente.Size = New System.Drawing.Size(203, 21)
        Me.edPaeseMittente.TabIndex = 5
        Me.edPaeseMittente.TabStop = False
        Me.edPaeseMittente.VisualStyleManager = Me.VisualStyleManager1
        '
        'edProvinciaMittente
        '
        Me.edProvinciaMittente.BackColor = System.Drawing.Color.White
        Me.edProvinciaMittente.Location = New System.Drawing.Point(180, 80)
        Me.edProvinciaMittente.MaxLength = 20
        Me.edProvinciaMittente.Name = "edProvinciaMittente"
        Me.edProvinciaMittente.ReadOnly = True
        Me.edProvinciaMittente.Size = New System.Drawing.Size(72, 21)
        Me.edProvinciaMittente.TabIndex = 4
        Me.edProvinciaMittente.TabStop = False
        Me.edProvinciaMittente.VisualStyleManager = Me.VisualStyleManager1
        '
        'edCapMittente
        '
        Me.edCapMittente.BackColor = System.Drawing.Color.White
        Me.edCapMittente.Location = New System.Drawing.Point(49, 80)
        Me.edCapMittente.MaxLength = 20
        Me.edCapMittente.Name = "edCapMittente"
        Me.edCapMittente.ReadOnly = True
        Me.edCapMittente.Size = New System.Drawing.Size(74, 21)
        Me.edCapMittente.TabIndex = 3
        Me.edCapMittente.TabStop = False
        Me.edCapMittente.VisualStyleManager = Me.VisualStyleManager1
        '
        'edCittaMittente
        '
        Me.edCittaMittente.BackColor = System.Drawing.Color.White
        Me.edCittaMittente.Location = New System.Drawing.Point(49, 58)
        Me.edCittaMittente.MaxLength = 50
        Me.edCittaMittente.Name = "edCittaMittente"
        Me.edCittaMittente.ReadOnly = True
        Me.edCittaMittente.Size = New System.Drawing.Size(203, 21)
        Me.edCittaMittente.TabIndex = 2
        Me.edCittaMittente.TabStop = False
        Me.edCittaMittente.VisualStyleManager = Me.VisualStyleManager1
        '
        'edIndirizzoMittente
        '
        Me.edIndirizzoMittente.BackColor = System.Drawing.Color.White
        Me.edIndirizzoMittente.Location = New System.Drawing.Point(49, 36)
        Me.edIndirizzoMittente.MaxLength = 150
        Me.edIndirizzoMittente.Name = "edIndirizzoMittente"
        Me.edIndirizzoMittente.ReadOnly = True
        Me.edIndirizzoMittente.Size = New System.Drawing.Size(203, 21)
        Me.edIndirizzoMittente.TabIndex = 1
        Me.edIndirizzoMittente.TabStop = False
        Me.edIndirizzoMittente.VisualStyleManager = Me.VisualStyleManager1
        '
        'lblRagSociale
        '
        Me.lblRagSociale.AutoSize = True
        Me.lblRagSociale.Location = New System.Drawing.Point(0, 16)
        Me.lblRagSociale.Name = "lblRagSociale"
        Me.lblRagSociale.Size = New System.Drawing.Size(51, 13)
        Me.lblRagSociale.TabIndex = 18
        Me.lblRagSociale.Text = "Rag.Soc."
        '
        'lblIndirizzo
        '
        Me.lblIndirizzo.AutoSize = True
        Me.lblIndirizzo.Location = New System.Drawing.Point(2, 39)
        Me.lblIndirizzo.Name = "lblIndirizzo"
        Me.lblIndirizzo.Size = New System.Drawing.Size(47, 13)
        Me.lblIndirizzo.TabIndex = 21
        Me.lblIndirizzo.Text = "Indirizzo"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(2, 106)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 13)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "Nazione"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(2, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Città"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(141, 83)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 13)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "Prov."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(2, 83)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 13)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "CAP"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(107, 21)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(34, 13)
        Me.Label27.TabIndex = 38
        Me.Label27.Text = "Data:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(3, 21)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(22, 13)
        Me.Label25.TabIndex = 32
        Me.Label25.Text = "N.:"
        '
        'Negozio
        '
        Me.Negozio.Location = New System.Drawing.Point(154, 339)
        Me.Negozio.Name = "Negozio"
        Me.Negozio.Size = New System.Drawing.Size(96, 20)
        Me.Negozio.TabIndex = 66
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Location = New System.Drawing.Point(37, 341)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(46, 13)
        Me.Label34.TabIndex = 67
        Me.Label34.Text = "Negozio"
        '
        'NumTrasfNeg
        '
        Me.NumTrasfNeg.Location = New System.Drawing.Point(154, 365)
        Me.NumTrasfNeg.Name = "NumTrasfNeg"
        Me.NumTrasfNeg.Size = New System.Drawing.Size(96, 20)
        Me.NumTrasfNeg.TabIndex = 64
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Location = New System.Drawing.Point(37, 367)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(111, 13)
        Me.Label33.TabIndex = 65
        Me.Label33.Text = "Numero Trasferimento"
        '
        'DataTrasferimento
        '
        Me.DataTrasferimento.Location = New System.Drawing.Point(154, 391)
        Me.DataTrasferimento.Name = "DataTrasferimento"
        Me.DataTrasferimento.Size = New System.Drawing.Size(100, 20)
        Me.DataTrasferimento.TabIndex = 62
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Location = New System.Drawing.Point(37, 393)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(94, 13)
        Me.Label32.TabIndex = 63
        Me.Label32.Text = "DataTrasferimento"
        '
        'gDatiTrasferimento
        '
        Me.gDatiTrasferimento.BackColor = System.Drawing.Color.Transparent
        Me.gDatiTrasferimento.Controls.Add(Me.edPrefissoFattNegozio)
        Me.gDatiTrasferimento.Controls.Add(Me.ccDataFatt)
        Me.gDatiTrasferimento.Controls.Add(Me.edNumFatt)
        Me.gDatiTrasferimento.Controls.Add(Me.Label25)
        Me.gDatiTrasferimento.Controls.Add(Me.Label27)
        Me.gDatiTrasferimento.Location = New System.Drawing.Point(6, 151)
        Me.gDatiTrasferimento.Name = "gDatiTrasferimento"
        Me.gDatiTrasferimento.Size = New System.Drawing.Size(258, 45)
        Me.gDatiTrasferimento.TabIndex = 3
        Me.gDatiTrasferimento.Text = "Dati Fattura"
        Me.gDatiTrasferimento.VisualStyleManager = Me.VisualStyleManager1
        '
        'edPrefissoFattNegozio
        '
        Me.edPrefissoFattNegozio.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edPrefissoFattNegozio.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edPrefissoFattNegozio.Location = New System.Drawing.Point(22, 17)
        Me.edPrefissoFattNegozio.MaxLength = 50
        Me.edPrefissoFattNegozio.Name = "edPrefissoFattNegozio"
        Me.edPrefissoFattNegozio.ReadOnly = True
        Me.edPrefissoFattNegozio.Size = New System.Drawing.Size(23, 22)
        Me.edPrefissoFattNegozio.TabIndex = 86
        Me.edPrefissoFattNegozio.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        Me.edPrefissoFattNegozio.VisualStyleManager = Me.VisualStyleManager1
        '
        'ccDataFatt
        '
        Me.ccDataFatt.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ccDataFatt.BorderStyle = Janus.Windows.CalendarCombo.BorderStyle.FlatTopBorder
        Me.ccDataFatt.DropDownCalendar.BackColor = System.Drawing.Color.White
        Me.ccDataFatt.DropDownCalendar.Name = ""
        Me.ccDataFatt.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2003
        Me.ccDataFatt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ccDataFatt.Location = New System.Drawing.Point(142, 16)
        Me.ccDataFatt.Name = "ccDataFatt"
        Me.ccDataFatt.Size = New System.Drawing.Size(110, 22)
        Me.ccDataFatt.TabIndex = 39
        Me.ccDataFatt.TodayButtonText = "Oggi"
        Me.ccDataFatt.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2003
        Me.ccDataFatt.VisualStyleManager = Me.VisualStyleManager1
        '
        'edNumFatt
        '
        Me.edNumFatt.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edNumFatt.DecimalDigits = 0
        Me.edNumFatt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edNumFatt.Location = New System.Drawing.Point(45, 17)
        Me.edNumFatt.MaxLength = 10
        Me.edNumFatt.Name = "edNumFatt"
        Me.edNumFatt.Size = New System.Drawing.Size(60, 22)
        Me.edNumFatt.TabIndex = 0
        Me.edNumFatt.Text = "0"
        Me.edNumFatt.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        Me.edNumFatt.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edNumFatt.VisualStyleManager = Me.VisualStyleManager1
        '
        'btnEsci
        '
        Me.btnEsci.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEsci.Image = My.Resources.Resources.button_cancel_24
        Me.btnEsci.Location = New System.Drawing.Point(861, 416)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(102, 23)
        Me.btnEsci.TabIndex = 7
        Me.btnEsci.Text = "Esci - F4"
        Me.btnEsci.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        Me.btnEsci.VisualStyleManager = Me.VisualStyleManager1
        '
        'btnConferma
        '
        Me.btnConferma.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnConferma.Image = My.Resources.Resources.bottone_ok_24
        Me.btnConferma.Location = New System.Drawing.Point(753, 416)
        Me.btnConferma.Name = "btnConferma"
        Me.btnConferma.Size = New System.Drawing.Size(102, 23)
        Me.btnConferma.TabIndex = 6
        Me.btnConferma.Text = "Conferma - F10"
        Me.btnConferma.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        Me.btnConferma.VisualStyleManager = Me.VisualStyleManager1
        '
        'Esci
        '
        Me.Esci.Key = "Esci"
        Me.Esci.Name = "Esci"
        Me.Esci.Shortcut = System.Windows.Forms.Shortcut.F4
        Me.Esci.Text = "Esci - F4"
        '
        'Conferma
        '
        Me.Conferma.Key = "Conferma"
        Me.Conferma.Name = "Conferma"
        Me.Conferma.Shortcut = System.Windows.Forms.Shortcut.F10
        Me.Conferma.Text = "Conferma - F10"
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox1.Controls.Add(Me.gridArticoli)
        Me.UiGroupBox1.Location = New System.Drawing.Point(4, 196)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(966, 182)
        Me.UiGroupBox1.TabIndex = 8
        Me.UiGroupBox1.Text = "Articoli"
        Me.UiGroupBox1.VisualStyleManager = Me.VisualStyleManager1
        '
        'gridArticoli
        '
        Me.gridArticoli.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        Me.gridArticoli.AllowColumnDrag = False
        Me.gridArticoli.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
        Me.gridArticoli.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridArticoli.AutomaticSort = False
        Me.gridArticoli.ColumnAutoResize = True
        GridEXLayout2.LayoutString = resources.GetString("gridArticoli_DesignTimeLayout.LayoutString")
        Me.gridArticoli.DesignTimeLayout = GridEXLayout2
        Me.gridArticoli.EmptyRows = True
        Me.gridArticoli.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.gridArticoli.GroupByBoxVisible = False
        Me.gridArticoli.HeaderFormatStyle.FontSize = 8.0!
        Me.gridArticoli.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.gridArticoli.Location = New System.Drawing.Point(7, 15)
        Me.gridArticoli.Name = "gridArticoli"
        Me.gridArticoli.NewRowEnterKeyBehavior = Janus.Windows.GridEX.NewRowEnterKeyBehavior.AddRow
        Me.gridArticoli.NewRowPosition = Janus.Windows.GridEX.NewRowPosition.BottomRow
        Me.gridArticoli.RowHeaders = Janus.Windows.GridEX.InheritableBoolean.True
        Me.gridArticoli.SelectedInactiveFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gridArticoli.SelectionMode = Janus.Windows.GridEX.SelectionMode.SingleSelection
        Me.gridArticoli.Size = New System.Drawing.Size(952, 161)
        Me.gridArticoli.TabIndex = 0
        Me.gridArticoli.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.NextCell
        Me.gridArticoli.UpdateMode = Janus.Windows.GridEX.UpdateMode.CellUpdate
        Me.gridArticoli.UpdateOnLeave = False
        Me.gridArticoli.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        Me.gridArticoli.VisualStyleManager = Me.VisualStyleManager1
        '
        'ScontoRiga
        '
        Me.ScontoRiga.Key = "ScontoRiga"
        Me.ScontoRiga.Name = "ScontoRiga"
        Me.ScontoRiga.Shortcut = System.Windows.Forms.Shortcut.F2
        Me.ScontoRiga.Text = "Sconta Riga - F2"
        '
        'ScontoRighe
        '
        Me.ScontoRighe.Key = "ScontoRighe"
        Me.ScontoRighe.Name = "ScontoRighe"
        Me.ScontoRighe.Shortcut = System.Windows.Forms.Shortcut.F3
        Me.ScontoRighe.Text = "Sconta Righe - F3"
        '
        'CancellaRigaGrid
        '
        Me.CancellaRigaGrid.Key = "CancellaRiga"
        Me.CancellaRigaGrid.Name = "CancellaRigaGrid"
        Me.CancellaRigaGrid.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.CancellaRigaGrid.Text = "Cancella Riga - F5"
        '
        'Importo
        '
        Me.Importo.Key = "Importo"
        Me.Importo.Name = "Importo"
        Me.Importo.Shortcut = System.Windows.Forms.Shortcut.F7
        Me.Importo.Text = "Cambia Dati - F7"
        '
        'ScontoRiga1
        '
        Me.ScontoRiga1.Key = "ScontoRiga"
        Me.ScontoRiga1.Name = "ScontoRiga1"
        '
        'Separator1
        '
        Me.Separator1.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator1.Key = "Separator"
        Me.Separator1.Name = "Separator1"
        '
        'Separator2
        '
        Me.Separator2.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator2.Key = "Separator"
        Me.Separator2.Name = "Separator2"
        '
        'ScontoRighe1
        '
        Me.ScontoRighe1.Key = "ScontoRighe"
        Me.ScontoRighe1.Name = "ScontoRighe1"
        '
        'CancellaRiga1
        '
        Me.CancellaRiga1.Key = "CancellaRiga"
        Me.CancellaRiga1.Name = "CancellaRiga1"
        '
        'Separator3
        '
        Me.Separator3.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator3.Key = "Separator"
        Me.Separator3.Name = "Separator3"
        '
        'Importo1
        '
        Me.Importo1.Key = "Importo"
        Me.Importo1.Name = "Importo1"
        '
        'grTestata
        '
        Me.grTestata.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grTestata.BackColor = System.Drawing.Color.Transparent
        Me.grTestata.Controls.Add(Me.Label14)
        Me.grTestata.Controls.Add(Me.edTotaleImponibile)
        Me.grTestata.Controls.Add(Me.Label13)
        Me.grTestata.Controls.Add(Me.edTotaleIVA)
        Me.grTestata.Controls.Add(Me.lblTotale)
        Me.grTestata.Controls.Add(Me.edNrCapi)
        Me.grTestata.Controls.Add(Label23)
        Me.grTestata.Controls.Add(Me.edTotale)
        Me.grTestata.Location = New System.Drawing.Point(6, 407)
        Me.grTestata.Name = "grTestata"
        Me.grTestata.Size = New System.Drawing.Size(695, 38)
        Me.grTestata.TabIndex = 23
        Me.grTestata.VisualStyleManager = Me.VisualStyleManager1
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(135, 15)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(70, 13)
        Me.Label14.TabIndex = 58
        Me.Label14.Text = "Imponibile:"
        '
        'edTotaleImponibile
        '
        Me.edTotaleImponibile.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edTotaleImponibile.DecimalDigits = 2
        Me.edTotaleImponibile.EditMode = Janus.Windows.GridEX.NumericEditMode.Currency
        Me.edTotaleImponibile.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edTotaleImponibile.FormatMask = Janus.Windows.GridEX.NumericEditFormatMask.Numeric
        Me.edTotaleImponibile.FormatString = "0.00"
        Me.edTotaleImponibile.Location = New System.Drawing.Point(210, 10)
        Me.edTotaleImponibile.Name = "edTotaleImponibile"
        Me.edTotaleImponibile.ReadOnly = True
        Me.edTotaleImponibile.Size = New System.Drawing.Size(99, 23)
        Me.edTotaleImponibile.TabIndex = 57
        Me.edTotaleImponibile.TabStop = False
        Me.edTotaleImponibile.Text = "0,00"
        Me.edTotaleImponibile.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.edTotaleImponibile.VisualStyleManager = Me.VisualStyleManager1
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(325, 15)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(52, 13)
        Me.Label13.TabIndex = 56
        Me.Label13.Text = "Tot IVA:"
        '
        'edTotaleIVA
        '
        Me.edTotaleIVA.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edTotaleIVA.DecimalDigits = 2
        Me.edTotaleIVA.EditMode = Janus.Windows.GridEX.NumericEditMode.Currency
        Me.edTotaleIVA.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edTotaleIVA.FormatMask = Janus.Windows.GridEX.NumericEditFormatMask.Numeric
        Me.edTotaleIVA.FormatString = "0.00"
        Me.edTotaleIVA.Location = New System.Drawing.Point(380, 10)
        Me.edTotaleIVA.Name = "edTotaleIVA"
        Me.edTotaleIVA.ReadOnly = True
        Me.edTotaleIVA.Size = New System.Drawing.Size(99, 23)
        Me.edTotaleIVA.TabIndex = 55
        Me.edTotaleIVA.TabStop = False
        Me.edTotaleIVA.Text = "0,00"
        Me.edTotaleIVA.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.edTotaleIVA.VisualStyleManager = Me.VisualStyleManager1
        '
        'lblTotale
        '
        Me.lblTotale.AutoSize = True
        Me.lblTotale.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotale.Location = New System.Drawing.Point(507, 15)
        Me.lblTotale.Name = "lblTotale"
        Me.lblTotale.Size = New System.Drawing.Size(57, 13)
        Me.lblTotale.TabIndex = 54
        Me.lblTotale.Text = "Importo:"
        '
        'edNrCapi
        '
        Me.edNrCapi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edNrCapi.DecimalDigits = 0
        Me.edNrCapi.EditMode = Janus.Windows.GridEX.NumericEditMode.Currency
        Me.edNrCapi.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edNrCapi.FormatMask = Janus.Windows.GridEX.NumericEditFormatMask.Currency
        Me.edNrCapi.FormatString = "0"
        Me.edNrCapi.Location = New System.Drawing.Point(40, 10)
        Me.edNrCapi.Name = "edNrCapi"
        Me.edNrCapi.ReadOnly = True
        Me.edNrCapi.Size = New System.Drawing.Size(77, 23)
        Me.edNrCapi.TabIndex = 52
        Me.edNrCapi.TabStop = False
        Me.edNrCapi.Text = "0"
        Me.edNrCapi.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edNrCapi.VisualStyleManager = Me.VisualStyleManager1
        '
        'edTotale
        '
        Me.edTotale.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edTotale.DecimalDigits = 2
        Me.edTotale.EditMode = Janus.Windows.GridEX.NumericEditMode.Currency
        Me.edTotale.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edTotale.FormatMask = Janus.Windows.GridEX.NumericEditFormatMask.Numeric
        Me.edTotale.FormatString = "0.00"
        Me.edTotale.Location = New System.Drawing.Point(564, 10)
        Me.edTotale.Name = "edTotale"
        Me.edTotale.ReadOnly = True
        Me.edTotale.Size = New System.Drawing.Size(99, 23)
        Me.edTotale.TabIndex = 50
        Me.edTotale.TabStop = False
        Me.edTotale.Text = "0,00"
        Me.edTotale.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.edTotale.VisualStyleManager = Me.VisualStyleManager1
        '
        'comSelezionaCodice
        '
        Me.comSelezionaCodice.Key = "comSelezionaCodice"
        Me.comSelezionaCodice.Name = "comSelezionaCodice"
        Me.comSelezionaCodice.Shortcut = System.Windows.Forms.Shortcut.F8
        Me.comSelezionaCodice.Text = "Taglia/Colore - F8"
        '
        'Separator4
        '
        Me.Separator4.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator4.Key = "Separator"
        Me.Separator4.Name = "Separator4"
        '
        'comSelezionaCodice1
        '
        Me.comSelezionaCodice1.Key = "comSelezionaCodice"
        Me.comSelezionaCodice1.Name = "comSelezionaCodice1"
        '
        'Label28
        '
        Me.Label28.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Location = New System.Drawing.Point(5, 387)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(34, 13)
        Me.Label28.TabIndex = 50
        Me.Label28.Text = "Note:"
        '
        'edNote
        '
        Me.edNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edNote.BackColor = System.Drawing.Color.White
        Me.edNote.Location = New System.Drawing.Point(45, 383)
        Me.edNote.MaxLength = 50
        Me.edNote.Name = "edNote"
        Me.edNote.Size = New System.Drawing.Size(915, 21)
        Me.edNote.TabIndex = 46
        Me.edNote.VisualStyleManager = Me.VisualStyleManager1
        '
        'Separator5
        '
        Me.Separator5.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator5.Key = "Separator"
        Me.Separator5.Name = "Separator5"
        '
        'Separator6
        '
        Me.Separator6.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator6.Key = "Separator"
        Me.Separator6.Name = "Separator6"
        '
        'ImportaLista
        '
        Me.ImportaLista.Key = "ImportaLista"
        Me.ImportaLista.Name = "ImportaLista"
        Me.ImportaLista.Shortcut = System.Windows.Forms.Shortcut.F11
        Me.ImportaLista.Text = "Importa lista Barcode -F11"
        '
        'ImportaLista1
        '
        Me.ImportaLista1.Key = "ImportaLista"
        Me.ImportaLista1.Name = "ImportaLista1"
        Me.ImportaLista1.Text = "Importa lista Barcode - F11"
        '
        'dlgApriFileBarcode
        '
        Me.dlgApriFileBarcode.DefaultExt = "txt"
        Me.dlgApriFileBarcode.RestoreDirectory = True
        Me.dlgApriFileBarcode.Title = "Seleziona l'elenco dei Barcode"
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox2.Controls.Add(Me.edDataDocumento)
        Me.UiGroupBox2.Controls.Add(Me.edIDNegozioDocumento)
        Me.UiGroupBox2.Controls.Add(Me.edIDDocumentoT)
        Me.UiGroupBox2.Controls.Add(Me.edNumeroDocumentoOrigine)
        Me.UiGroupBox2.Controls.Add(Me.edTipoDocumentoOrigine)
        Me.UiGroupBox2.Controls.Add(Me.Label15)
        Me.UiGroupBox2.Controls.Add(Me.Label16)
        Me.UiGroupBox2.Controls.Add(Me.Label17)
        Me.UiGroupBox2.Location = New System.Drawing.Point(844, 0)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(125, 196)
        Me.UiGroupBox2.TabIndex = 51
        Me.UiGroupBox2.Text = "Documento Originale"
        Me.UiGroupBox2.VisualStyleManager = Me.VisualStyleManager1
        '
        'edDataDocumento
        '
        Me.edDataDocumento.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edDataDocumento.Location = New System.Drawing.Point(10, 120)
        Me.edDataDocumento.MaxLength = 20
        Me.edDataDocumento.Name = "edDataDocumento"
        Me.edDataDocumento.Size = New System.Drawing.Size(110, 21)
        Me.edDataDocumento.TabIndex = 32
        Me.edDataDocumento.TabStop = False
        Me.edDataDocumento.VisualStyleManager = Me.VisualStyleManager1
        '
        'edIDNegozioDocumento
        '
        Me.edIDNegozioDocumento.BackColor = System.Drawing.Color.White
        Me.edIDNegozioDocumento.Location = New System.Drawing.Point(65, 144)
        Me.edIDNegozioDocumento.MaxLength = 20
        Me.edIDNegozioDocumento.Name = "edIDNegozioDocumento"
        Me.edIDNegozioDocumento.ReadOnly = True
        Me.edIDNegozioDocumento.Size = New System.Drawing.Size(55, 21)
        Me.edIDNegozioDocumento.TabIndex = 31
        Me.edIDNegozioDocumento.TabStop = False
        Me.edIDNegozioDocumento.Visible = False
        Me.edIDNegozioDocumento.VisualStyleManager = Me.VisualStyleManager1
        '
        'edIDDocumentoT
        '
        Me.edIDDocumentoT.BackColor = System.Drawing.Color.White
        Me.edIDDocumentoT.Location = New System.Drawing.Point(10, 144)
        Me.edIDDocumentoT.MaxLength = 20
        Me.edIDDocumentoT.Name = "edIDDocumentoT"
        Me.edIDDocumentoT.ReadOnly = True
        Me.edIDDocumentoT.Size = New System.Drawing.Size(55, 21)
        Me.edIDDocumentoT.TabIndex = 30
        Me.edIDDocumentoT.TabStop = False
        Me.edIDDocumentoT.Visible = False
        Me.edIDDocumentoT.VisualStyleManager = Me.VisualStyleManager1
        '
        'edNumeroDocumentoOrigine
        '
        Me.edNumeroDocumentoOrigine.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edNumeroDocumentoOrigine.Location = New System.Drawing.Point(10, 79)
        Me.edNumeroDocumentoOrigine.MaxLength = 20
        Me.edNumeroDocumentoOrigine.Name = "edNumeroDocumentoOrigine"
        Me.edNumeroDocumentoOrigine.Size = New System.Drawing.Size(110, 21)
        Me.edNumeroDocumentoOrigine.TabIndex = 28
        Me.edNumeroDocumentoOrigine.TabStop = False
        Me.edNumeroDocumentoOrigine.VisualStyleManager = Me.VisualStyleManager1
        '
        'edTipoDocumentoOrigine
        '
        Me.edTipoDocumentoOrigine.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edTipoDocumentoOrigine.Location = New System.Drawing.Point(10, 39)
        Me.edTipoDocumentoOrigine.MaxLength = 20
        Me.edTipoDocumentoOrigine.Name = "edTipoDocumentoOrigine"
        Me.edTipoDocumentoOrigine.ReadOnly = True
        Me.edTipoDocumentoOrigine.Size = New System.Drawing.Size(110, 21)
        Me.edTipoDocumentoOrigine.TabIndex = 27
        Me.edTipoDocumentoOrigine.TabStop = False
        Me.edTipoDocumentoOrigine.VisualStyleManager = Me.VisualStyleManager1
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(10, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(88, 13)
        Me.Label15.TabIndex = 24
        Me.Label15.Text = "Tipo Documento:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(10, 64)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(105, 13)
        Me.Label16.TabIndex = 25
        Me.Label16.Text = "Numero Documento:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(10, 104)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(91, 13)
        Me.Label17.TabIndex = 26
        Me.Label17.Text = "Data Documento:"
        '
        'DatiClienteDaAna
        '
        Me.DatiClienteDaAna.Key = "DatiClienteDaAna"
        Me.DatiClienteDaAna.Name = "DatiClienteDaAna"
        Me.DatiClienteDaAna.Text = "Anagrafica Cliente"
        '
        'DatiClienteMan
        '
        Me.DatiClienteMan.Key = "DatiClienteMan"
        Me.DatiClienteMan.Name = "DatiClienteMan"
        Me.DatiClienteMan.Text = "Inser. Manuale Cliente"
        '
        'UiCommandBar1
        '
        Me.UiCommandBar1.CommandManager = Me.cmdViewManager
        Me.UiCommandBar1.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.ClienteDaAna1, Me.Separator7, Me.ClienteMan1})
        Me.UiCommandBar1.Key = "cmdDatiCliente"
        Me.UiCommandBar1.Location = New System.Drawing.Point(1, 0)
        Me.UiCommandBar1.Name = "UiCommandBar1"
        Me.UiCommandBar1.RowIndex = 0
        Me.UiCommandBar1.ShowAddRemoveButton = Janus.Windows.UI.InheritableBoolean.[False]
        Me.UiCommandBar1.ShowCustomizeButton = Janus.Windows.UI.InheritableBoolean.[False]
        Me.UiCommandBar1.Size = New System.Drawing.Size(236, 28)
        Me.UiCommandBar1.Text = "CommandBar1"
        '
        'ClienteDaAna1
        '
        Me.ClienteDaAna1.Key = "DatiClienteDaAna"
        Me.ClienteDaAna1.Name = "ClienteDaAna1"
        Me.ClienteDaAna1.Text = "Anagrafica Clienti"
        '
        'Separator7
        '
        Me.Separator7.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator7.Key = "Separator"
        Me.Separator7.Name = "Separator7"
        '
        'ClienteMan1
        '
        Me.ClienteMan1.Key = "DatiClienteMan"
        Me.ClienteMan1.Name = "ClienteMan1"
        Me.ClienteMan1.Text = "Inser. Man. Dati Cliente"
        '
        'TblIvaTableAdapter
        '
        Me.TblIvaTableAdapter.ClearBeforeFill = True
        '
        'viewFatture
        '
        Me.Name = "viewFatture"
        Me.Size = New System.Drawing.Size(984, 536)
        Me.Controls.SetChildIndex(Me.BottomRebar1, 0)
        Me.Controls.SetChildIndex(Me.RightRebar1, 0)
        Me.Controls.SetChildIndex(Me.LeftRebar1, 0)
        Me.Controls.SetChildIndex(Me.TopRebar1, 0)
        Me.Controls.SetChildIndex(Me.uiPanelProva, 0)
        CType(Me.cmdViewManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TopRebar1.ResumeLayout(False)
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdViewMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanelProva, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanelProva.ResumeLayout(False)
        Me.uiPanelProvaContainer.ResumeLayout(False)
        Me.uiPanelProvaContainer.PerformLayout()
        CType(Me.gbDestinazione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDestinazione.ResumeLayout(False)
        Me.gbDestinazione.PerformLayout()
        CType(Me.cmbIva, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IvaDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gbMittente, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbMittente.ResumeLayout(False)
        Me.gbMittente.PerformLayout()
        CType(Me.gDatiTrasferimento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gDatiTrasferimento.ResumeLayout(False)
        Me.gDatiTrasferimento.PerformLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        CType(Me.gridArticoli, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grTestata, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grTestata.ResumeLayout(False)
        Me.grTestata.PerformLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        Me.UiGroupBox2.PerformLayout()
        CType(Me.UiCommandBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
