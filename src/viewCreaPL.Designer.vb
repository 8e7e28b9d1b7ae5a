Partial Class viewCreaPL
    Inherits viewBase

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TipoDocumentoLabel As System.Windows.Forms.Label
        Dim Label1 As System.Windows.Forms.Label
        Dim gridRighe_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim cmbIDNegozio_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim IDNegozioLabel As System.Windows.Forms.Label
        Dim FornitoreLabel As System.Windows.Forms.Label
        Dim DataddtLabel As System.Windows.Forms.Label
        Dim NumeroddtLabel As System.Windows.Forms.Label
        Dim cmbFornitore_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim Label238 As System.Windows.Forms.Label
        Dim gridDocumenti_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(viewCreaPL))
        Me.gridRighe = New Janus.Windows.GridEX.GridEX
        Me.DOCDBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DOCTBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.btnEsci = New Janus.Windows.EditControls.UIButton
        Me.btnOK = New Janus.Windows.EditControls.UIButton
        Me.NumeroViaggioEditBox = New Janus.Windows.GridEX.EditControls.EditBox
        Me.NumeroDocumentoEditBox = New Janus.Windows.GridEX.EditControls.EditBox
        Me.cmbIDNegozio = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.cmbFornitore = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.TipoDocumentoEditBox = New Janus.Windows.GridEX.EditControls.EditBox
        Me.cmdSalva = New Janus.Windows.UI.CommandBars.UICommand("cmdSalva")
        Me.cmdNuovo = New Janus.Windows.UI.CommandBars.UICommand("cmdNuovo")
        Me.cmdNuovo1 = New Janus.Windows.UI.CommandBars.UICommand("cmdNuovo")
        Me.cmdEsci = New Janus.Windows.UI.CommandBars.UICommand("cmdEsci")
        Me.DataDocumentoCalendarCombo = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.gbDatiPL = New Janus.Windows.EditControls.UIGroupBox
        Me.gbArticoloDefault = New Janus.Windows.EditControls.UIGroupBox
        Me.lblSconto = New System.Windows.Forms.Label
        Me.txtScontoOutlet = New Janus.Windows.GridEX.EditControls.IntegerUpDown
        Me.txtTotPrz = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtTotQta = New Janus.Windows.GridEX.EditControls.EditBox
        Me.btnAdattaLarghezza = New Janus.Windows.EditControls.UIButton
        Me.edQtaDefault = New Janus.Windows.GridEX.EditControls.IntegerUpDown
        Me.chkForzaArticoliEsistenti = New Janus.Windows.EditControls.UICheckBox
        Me.chkForzaStagioneArticoli = New Janus.Windows.EditControls.UICheckBox
        Me.cmbStagioneArticolo = New Janus.Windows.EditControls.UIComboBox
        Me.edAnnoArticolo = New Janus.Windows.GridEX.EditControls.IntegerUpDown
        Me.lblViaggio = New System.Windows.Forms.Label
        Me.edAnnoStagione = New Janus.Windows.GridEX.EditControls.IntegerUpDown
        Me.cmbStagione = New Janus.Windows.EditControls.UIComboBox
        Me.gbSelezionaPL = New Janus.Windows.EditControls.UIGroupBox
        Me.chkCompletate = New Janus.Windows.EditControls.UICheckBox
        Me.gridDocumenti = New Janus.Windows.GridEX.GridEX
        Me.cmdDefinizioni = New Janus.Windows.UI.CommandBars.UICommand("cmdDefinizioni")
        Me.Separator1 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdDefinizioni1 = New Janus.Windows.UI.CommandBars.UICommand("cmdDefinizioni")
        Me.cmdCancella = New Janus.Windows.UI.CommandBars.UICommand("cmdCancella")
        Me.cmdCancellaRiga = New Janus.Windows.UI.CommandBars.UICommand("cmdCancellaRiga")
        Me.cmdCancella1 = New Janus.Windows.UI.CommandBars.UICommand("cmdCancella")
        Me.Separator2 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdCancellaRiga1 = New Janus.Windows.UI.CommandBars.UICommand("cmdCancellaRiga")
        Me.btnEsportaTxt = New Janus.Windows.EditControls.UIButton
        Me.btnImporta = New Janus.Windows.EditControls.UIButton
        Me.cmdCreaFilePL = New Janus.Windows.UI.CommandBars.UICommand("cmdCreaFilePL")
        Me.cmdImportaPL = New Janus.Windows.UI.CommandBars.UICommand("cmdImportaPL")
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.cmdTaglieColori = New Janus.Windows.UI.CommandBars.UICommand("cmdTaglieColori")
        Me.cmdTaglieColori1 = New Janus.Windows.UI.CommandBars.UICommand("cmdTaglieColori")
        Me.Separator3 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.dlgSalvaFileBarcode = New System.Windows.Forms.SaveFileDialog()
        Me.Separator4 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdStampaBarcode = New Janus.Windows.UI.CommandBars.UICommand("cmdStampaBarcode")
        Me.cmdStampaBarcode1 = New Janus.Windows.UI.CommandBars.UICommand("cmdStampaBarcode")
        Me.cmdImportaLista = New Janus.Windows.UI.CommandBars.UICommand("cmdImportaLista")
        Me.cmdImportaLista1 = New Janus.Windows.UI.CommandBars.UICommand("cmdImportaLista")
        Me.Separator5 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdDuplicaPL = New Janus.Windows.UI.CommandBars.UICommand("cmdDuplicaPL")
        Me.Separator6 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdDuplicaPL1 = New Janus.Windows.UI.CommandBars.UICommand("cmdDuplicaPL")
        Me.Separator7 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Separator8 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdImportaListaConAnagrafica = New Janus.Windows.UI.CommandBars.UICommand("cmdImportaListaConAnagrafica")
        Me.cmdImportaListaConAnagrafica1 = New Janus.Windows.UI.CommandBars.UICommand("cmdImportaListaConAnagrafica")
        Me.btnControlla = New Janus.Windows.EditControls.UIButton
        TipoDocumentoLabel = New System.Windows.Forms.Label
        Label1 = New System.Windows.Forms.Label
        IDNegozioLabel = New System.Windows.Forms.Label
        FornitoreLabel = New System.Windows.Forms.Label
        DataddtLabel = New System.Windows.Forms.Label
        NumeroddtLabel = New System.Windows.Forms.Label
        Label238 = New System.Windows.Forms.Label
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
        CType(Me.gridRighe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DOCDBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DOCTBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbIDNegozio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbFornitore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gbDatiPL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDatiPL.SuspendLayout()
        CType(Me.gbArticoloDefault, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbArticoloDefault.SuspendLayout()
        CType(Me.gbSelezionaPL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSelezionaPL.SuspendLayout()
        CType(Me.gridDocumenti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdViewManager
        '
        Me.cmdViewManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.cmdSalva, Me.cmdNuovo, Me.cmdEsci, Me.cmdDefinizioni, Me.cmdCancella, Me.cmdCancellaRiga, Me.cmdCreaFilePL, Me.cmdImportaPL, Me.cmdTaglieColori, Me.cmdStampaBarcode, Me.cmdImportaLista, Me.cmdDuplicaPL, Me.cmdImportaListaConAnagrafica})
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.DefaultPanelSettings.ActiveCaptionMode = Janus.Windows.UI.Dock.ActiveCaptionMode.Selected
        Me.UiPanelManager1.DefaultPanelSettings.AutoHideButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.CaptionDoubleClickAction = Janus.Windows.UI.Dock.CaptionDoubleClickAction.Maximize
        Me.UiPanelManager1.DefaultPanelSettings.CaptionStyle = Janus.Windows.UI.Dock.PanelCaptionStyle.Systemized
        Me.UiPanelManager1.DefaultPanelSettings.CloseButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseTabPageColors
        Me.uiPanelProva.Id = New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelProva)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(972, 437), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'TopRebar1
        '
        Me.TopRebar1.Size = New System.Drawing.Size(978, 28)
        '
        'LeftRebar1
        '
        Me.LeftRebar1.Size = New System.Drawing.Size(0, 471)
        '
        'BottomRebar1
        '
        Me.BottomRebar1.Location = New System.Drawing.Point(0, 471)
        Me.BottomRebar1.Size = New System.Drawing.Size(978, 0)
        '
        'RightRebar1
        '
        Me.RightRebar1.Location = New System.Drawing.Point(978, 0)
        Me.RightRebar1.Size = New System.Drawing.Size(0, 471)
        '
        'cmdViewMain
        '
        Me.cmdViewMain.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.cmdNuovo1, Me.Separator7, Me.cmdCancella1, Me.Separator1, Me.cmdCancellaRiga1, Me.Separator2, Me.cmdTaglieColori1, Me.Separator3, Me.cmdDefinizioni1, Me.Separator4, Me.cmdStampaBarcode1, Me.Separator5, Me.cmdImportaLista1, Me.Separator6, Me.cmdDuplicaPL1, Me.Separator8, Me.cmdImportaListaConAnagrafica1})
        Me.cmdViewMain.Size = New System.Drawing.Size(978, 28)
        '
        'uiPanelProva
        '
        Me.uiPanelProva.Location = New System.Drawing.Point(3, 31)
        Me.uiPanelProva.Size = New System.Drawing.Size(972, 437)
        '
        'uiPanelProvaContainer
        '
        Me.uiPanelProvaContainer.Controls.Add(Me.btnControlla)
        Me.uiPanelProvaContainer.Controls.Add(Me.TableLayoutPanel1)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnImporta)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnEsportaTxt)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnEsci)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnOK)
        Me.uiPanelProvaContainer.Size = New System.Drawing.Size(970, 413)
        '
        'TipoDocumentoLabel
        '
        TipoDocumentoLabel.AutoSize = True
        TipoDocumentoLabel.BackColor = System.Drawing.Color.Transparent
        TipoDocumentoLabel.Location = New System.Drawing.Point(772, 50)
        TipoDocumentoLabel.Name = "TipoDocumentoLabel"
        TipoDocumentoLabel.Size = New System.Drawing.Size(31, 13)
        TipoDocumentoLabel.TabIndex = 21
        TipoDocumentoLabel.Text = "Tipo:"
        TipoDocumentoLabel.Visible = False
        '
        'Label1
        '
        Label1.AutoSize = True
        Label1.BackColor = System.Drawing.Color.Transparent
        Label1.Location = New System.Drawing.Point(540, 23)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(53, 13)
        Label1.TabIndex = 26
        Label1.Text = "Stagione:"
        '
        'IDNegozioLabel
        '
        IDNegozioLabel.AutoSize = True
        IDNegozioLabel.BackColor = System.Drawing.Color.Transparent
        IDNegozioLabel.Location = New System.Drawing.Point(21, 23)
        IDNegozioLabel.Name = "IDNegozioLabel"
        IDNegozioLabel.Size = New System.Drawing.Size(49, 13)
        IDNegozioLabel.TabIndex = 15
        IDNegozioLabel.Text = "Negozio:"
        '
        'FornitoreLabel
        '
        FornitoreLabel.AutoSize = True
        FornitoreLabel.BackColor = System.Drawing.Color.Transparent
        FornitoreLabel.Location = New System.Drawing.Point(282, 23)
        FornitoreLabel.Name = "FornitoreLabel"
        FornitoreLabel.Size = New System.Drawing.Size(55, 13)
        FornitoreLabel.TabIndex = 16
        FornitoreLabel.Text = "Fornitore:"
        '
        'DataddtLabel
        '
        DataddtLabel.AutoSize = True
        DataddtLabel.BackColor = System.Drawing.Color.Transparent
        DataddtLabel.Location = New System.Drawing.Point(282, 50)
        DataddtLabel.Name = "DataddtLabel"
        DataddtLabel.Size = New System.Drawing.Size(25, 13)
        DataddtLabel.TabIndex = 17
        DataddtLabel.Text = "del:"
        '
        'NumeroddtLabel
        '
        NumeroddtLabel.AutoSize = True
        NumeroddtLabel.BackColor = System.Drawing.Color.Transparent
        NumeroddtLabel.Location = New System.Drawing.Point(21, 50)
        NumeroddtLabel.Name = "NumeroddtLabel"
        NumeroddtLabel.Size = New System.Drawing.Size(31, 13)
        NumeroddtLabel.TabIndex = 18
        NumeroddtLabel.Text = "DDT:"
        '
        'Label238
        '
        Label238.BackColor = System.Drawing.Color.Transparent
        Label238.Location = New System.Drawing.Point(150, 15)
        Label238.Name = "Label238"
        Label238.Size = New System.Drawing.Size(50, 30)
        Label238.TabIndex = 44
        Label238.Text = "inserisci quantità"
        '
        'gridRighe
        '
        Me.gridRighe.AcceptsEscape = False
        Me.gridRighe.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        Me.gridRighe.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridRighe.DataSource = Me.DOCDBindingSource
        gridRighe_DesignTimeLayout.LayoutString = resources.GetString("gridRighe_DesignTimeLayout.LayoutString")
        Me.gridRighe.DesignTimeLayout = gridRighe_DesignTimeLayout
        Me.gridRighe.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.gridRighe.GroupByBoxVisible = False
        Me.gridRighe.HeaderFormatStyle.FontSize = 8.0!
        Me.gridRighe.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.gridRighe.Location = New System.Drawing.Point(9, 75)
        Me.gridRighe.Name = "gridRighe"
        Me.gridRighe.NewRowPosition = Janus.Windows.GridEX.NewRowPosition.BottomRow
        Me.gridRighe.RowHeaderContent = Janus.Windows.GridEX.RowHeaderContent.RowIndex
        Me.gridRighe.RowHeaders = Janus.Windows.GridEX.InheritableBoolean.True
        Me.gridRighe.Size = New System.Drawing.Size(937, 106)
        Me.gridRighe.TabIndex = 7
        Me.gridRighe.TotalRow = Janus.Windows.GridEX.InheritableBoolean.True
        Me.gridRighe.TotalRowPosition = Janus.Windows.GridEX.TotalRowPosition.BottomFixed
        Me.gridRighe.UpdateOnLeave = False
        '
        'DOCDBindingSource
        '
        Me.DOCDBindingSource.DataMember = "DocumentiD"
        Me.DOCDBindingSource.DataSource = GetType(DorvoRio.DocumentiT)
        '
        'DOCTBindingSource
        '
        Me.DOCTBindingSource.DataSource = GetType(DorvoRio.DocumentiT)
        '
        'btnEsci
        '
        Me.btnEsci.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEsci.Image = My.Resources.Resources.button_cancel_24
        Me.btnEsci.Location = New System.Drawing.Point(860, 374)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(94, 36)
        Me.btnEsci.TabIndex = 1
        Me.btnEsci.Text = "Esci -F4"
        Me.btnEsci.VisualStyle = Janus.Windows.UI.VisualStyle.OfficeXP
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(760, 374)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(94, 36)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "Salva - F10"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.OfficeXP
        '
        'NumeroViaggioEditBox
        '
        Me.NumeroViaggioEditBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DOCTBindingSource, "NumeroViaggio", True))
        Me.NumeroViaggioEditBox.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumeroViaggioEditBox.Location = New System.Drawing.Point(599, 46)
        Me.NumeroViaggioEditBox.MaxLength = 4
        Me.NumeroViaggioEditBox.Name = "NumeroViaggioEditBox"
        Me.NumeroViaggioEditBox.Size = New System.Drawing.Size(100, 22)
        Me.NumeroViaggioEditBox.TabIndex = 6
        Me.NumeroViaggioEditBox.TextAlignment = Janus.Windows.GridEX.TextAlignment.Near
        '
        'NumeroDocumentoEditBox
        '
        Me.NumeroDocumentoEditBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DOCTBindingSource, "NumeroDocumento", True))
        Me.NumeroDocumentoEditBox.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumeroDocumentoEditBox.Location = New System.Drawing.Point(70, 46)
        Me.NumeroDocumentoEditBox.MaxLength = 7
        Me.NumeroDocumentoEditBox.Name = "NumeroDocumentoEditBox"
        Me.NumeroDocumentoEditBox.Size = New System.Drawing.Size(100, 22)
        Me.NumeroDocumentoEditBox.TabIndex = 4
        Me.NumeroDocumentoEditBox.TextAlignment = Janus.Windows.GridEX.TextAlignment.Near
        '
        'cmbIDNegozio
        '
        Me.cmbIDNegozio.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        Me.cmbIDNegozio.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.DOCTBindingSource, "IDNegozio", True))
        cmbIDNegozio_DesignTimeLayout.LayoutString = resources.GetString("cmbIDNegozio_DesignTimeLayout.LayoutString")
        Me.cmbIDNegozio.DesignTimeLayout = cmbIDNegozio_DesignTimeLayout
        Me.cmbIDNegozio.DisplayMember = "Descrizione"
        Me.cmbIDNegozio.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbIDNegozio.Location = New System.Drawing.Point(70, 19)
        Me.cmbIDNegozio.Name = "cmbIDNegozio"
        Me.cmbIDNegozio.SelectedIndex = -1
        Me.cmbIDNegozio.SelectedItem = Nothing
        Me.cmbIDNegozio.Size = New System.Drawing.Size(182, 22)
        Me.cmbIDNegozio.TabIndex = 0
        Me.cmbIDNegozio.ValueMember = "Negozio"
        '
        'cmbFornitore
        '
        Me.cmbFornitore.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        Me.cmbFornitore.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.DOCTBindingSource, "Fornitore", True))
        cmbFornitore_DesignTimeLayout.LayoutString = resources.GetString("cmbFornitore_DesignTimeLayout.LayoutString")
        Me.cmbFornitore.DesignTimeLayout = cmbFornitore_DesignTimeLayout
        Me.cmbFornitore.DisplayMember = "RagioneSociale"
        Me.cmbFornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFornitore.Location = New System.Drawing.Point(343, 19)
        Me.cmbFornitore.Name = "cmbFornitore"
        Me.cmbFornitore.SelectedIndex = -1
        Me.cmbFornitore.SelectedItem = Nothing
        Me.cmbFornitore.Size = New System.Drawing.Size(176, 21)
        Me.cmbFornitore.TabIndex = 1
        Me.cmbFornitore.ValueMember = "Codice"
        '
        'TipoDocumentoEditBox
        '
        Me.TipoDocumentoEditBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DOCTBindingSource, "TipoDocumento", True))
        Me.TipoDocumentoEditBox.Location = New System.Drawing.Point(809, 46)
        Me.TipoDocumentoEditBox.Name = "TipoDocumentoEditBox"
        Me.TipoDocumentoEditBox.Size = New System.Drawing.Size(30, 21)
        Me.TipoDocumentoEditBox.TabIndex = 22
        Me.TipoDocumentoEditBox.Text = "PL"
        Me.TipoDocumentoEditBox.Visible = False
        '
        'cmdSalva
        '
        Me.cmdSalva.Key = "cmdSalva"
        Me.cmdSalva.Name = "cmdSalva"
        Me.cmdSalva.Shortcut = System.Windows.Forms.Shortcut.F10
        Me.cmdSalva.Text = "Salva - F10"
        '
        'cmdNuovo
        '
        Me.cmdNuovo.Key = "cmdNuovo"
        Me.cmdNuovo.Name = "cmdNuovo"
        Me.cmdNuovo.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.cmdNuovo.Text = "Nuovo - F1"
        '
        'cmdNuovo1
        '
        Me.cmdNuovo1.Key = "cmdNuovo"
        Me.cmdNuovo1.Name = "cmdNuovo1"
        '
        'cmdEsci
        '
        Me.cmdEsci.Key = "cmdEsci"
        Me.cmdEsci.Name = "cmdEsci"
        Me.cmdEsci.Shortcut = System.Windows.Forms.Shortcut.F4
        Me.cmdEsci.Text = "Esci - F4"
        '
        'DataDocumentoCalendarCombo
        '
        Me.DataDocumentoCalendarCombo.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.DOCTBindingSource, "DataDocumento", True))
        '
        '
        '
        Me.DataDocumentoCalendarCombo.DropDownCalendar.Name = ""
        Me.DataDocumentoCalendarCombo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataDocumentoCalendarCombo.IsNullDate = True
        Me.DataDocumentoCalendarCombo.Location = New System.Drawing.Point(343, 46)
        Me.DataDocumentoCalendarCombo.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.DataDocumentoCalendarCombo.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DataDocumentoCalendarCombo.Name = "DataDocumentoCalendarCombo"
        Me.DataDocumentoCalendarCombo.Size = New System.Drawing.Size(120, 22)
        Me.DataDocumentoCalendarCombo.TabIndex = 5
        Me.DataDocumentoCalendarCombo.TodayButtonText = "Oggi"
        '
        'gbDatiPL
        '
        Me.gbDatiPL.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbDatiPL.BackColor = System.Drawing.Color.Transparent
        Me.gbDatiPL.Controls.Add(Me.gbArticoloDefault)
        Me.gbDatiPL.Controls.Add(Me.lblViaggio)
        Me.gbDatiPL.Controls.Add(Label1)
        Me.gbDatiPL.Controls.Add(Me.edAnnoStagione)
        Me.gbDatiPL.Controls.Add(Me.cmbStagione)
        Me.gbDatiPL.Controls.Add(Me.NumeroDocumentoEditBox)
        Me.gbDatiPL.Controls.Add(Me.DataDocumentoCalendarCombo)
        Me.gbDatiPL.Controls.Add(Me.NumeroViaggioEditBox)
        Me.gbDatiPL.Controls.Add(Me.gridRighe)
        Me.gbDatiPL.Controls.Add(TipoDocumentoLabel)
        Me.gbDatiPL.Controls.Add(Me.TipoDocumentoEditBox)
        Me.gbDatiPL.Controls.Add(IDNegozioLabel)
        Me.gbDatiPL.Controls.Add(Me.cmbFornitore)
        Me.gbDatiPL.Controls.Add(FornitoreLabel)
        Me.gbDatiPL.Controls.Add(Me.cmbIDNegozio)
        Me.gbDatiPL.Controls.Add(DataddtLabel)
        Me.gbDatiPL.Controls.Add(NumeroddtLabel)
        Me.gbDatiPL.Location = New System.Drawing.Point(3, 131)
        Me.gbDatiPL.Name = "gbDatiPL"
        Me.gbDatiPL.Size = New System.Drawing.Size(958, 234)
        Me.gbDatiPL.TabIndex = 24
        Me.gbDatiPL.Text = "Dati PackingList"
        '
        'gbArticoloDefault
        '
        Me.gbArticoloDefault.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbArticoloDefault.Controls.Add(Me.lblSconto)
        Me.gbArticoloDefault.Controls.Add(Me.txtScontoOutlet)
        Me.gbArticoloDefault.Controls.Add(Me.txtTotPrz)
        Me.gbArticoloDefault.Controls.Add(Me.Label2)
        Me.gbArticoloDefault.Controls.Add(Me.txtTotQta)
        Me.gbArticoloDefault.Controls.Add(Me.btnAdattaLarghezza)
        Me.gbArticoloDefault.Controls.Add(Label238)
        Me.gbArticoloDefault.Controls.Add(Me.edQtaDefault)
        Me.gbArticoloDefault.Controls.Add(Me.chkForzaArticoliEsistenti)
        Me.gbArticoloDefault.Controls.Add(Me.chkForzaStagioneArticoli)
        Me.gbArticoloDefault.Controls.Add(Me.cmbStagioneArticolo)
        Me.gbArticoloDefault.Controls.Add(Me.edAnnoArticolo)
        Me.gbArticoloDefault.Location = New System.Drawing.Point(9, 185)
        Me.gbArticoloDefault.Name = "gbArticoloDefault"
        Me.gbArticoloDefault.Size = New System.Drawing.Size(937, 43)
        Me.gbArticoloDefault.TabIndex = 28
        Me.gbArticoloDefault.Text = "Impostazioni di inserimento/ricerca articolo"
        '
        'lblSconto
        '
        Me.lblSconto.Location = New System.Drawing.Point(260, 15)
        Me.lblSconto.Name = "lblSconto"
        Me.lblSconto.Size = New System.Drawing.Size(45, 30)
        Me.lblSconto.TabIndex = 52
        Me.lblSconto.Text = "sconto default"
        '
        'txtScontoOutlet
        '
        Me.txtScontoOutlet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtScontoOutlet.Location = New System.Drawing.Point(305, 20)
        Me.txtScontoOutlet.Maximum = 999
        Me.txtScontoOutlet.Name = "txtScontoOutlet"
        Me.txtScontoOutlet.Size = New System.Drawing.Size(45, 21)
        Me.txtScontoOutlet.TabIndex = 51
        Me.txtScontoOutlet.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        Me.txtScontoOutlet.Value = 30
        '
        'txtTotPrz
        '
        Me.txtTotPrz.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotPrz.Location = New System.Drawing.Point(805, 15)
        Me.txtTotPrz.MaxLength = 0
        Me.txtTotPrz.Name = "txtTotPrz"
        Me.txtTotPrz.ReadOnly = True
        Me.txtTotPrz.Size = New System.Drawing.Size(140, 22)
        Me.txtTotPrz.TabIndex = 50
        Me.txtTotPrz.TextAlignment = Janus.Windows.GridEX.TextAlignment.Near
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(710, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 13)
        Me.Label2.TabIndex = 49
        Me.Label2.Text = "Tot:"
        '
        'txtTotQta
        '
        Me.txtTotQta.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotQta.Location = New System.Drawing.Point(745, 15)
        Me.txtTotQta.MaxLength = 0
        Me.txtTotQta.Name = "txtTotQta"
        Me.txtTotQta.ReadOnly = True
        Me.txtTotQta.Size = New System.Drawing.Size(55, 22)
        Me.txtTotQta.TabIndex = 48
        Me.txtTotQta.TextAlignment = Janus.Windows.GridEX.TextAlignment.Near
        '
        'btnAdattaLarghezza
        '
        Me.btnAdattaLarghezza.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAdattaLarghezza.ImageSize = New System.Drawing.Size(24, 24)
        Me.btnAdattaLarghezza.Location = New System.Drawing.Point(6, 17)
        Me.btnAdattaLarghezza.Name = "btnAdattaLarghezza"
        Me.btnAdattaLarghezza.Size = New System.Drawing.Size(44, 25)
        Me.btnAdattaLarghezza.TabIndex = 29
        Me.btnAdattaLarghezza.Text = "|<-->|"
        Me.btnAdattaLarghezza.VisualStyle = Janus.Windows.UI.VisualStyle.OfficeXP
        '
        'edQtaDefault
        '
        Me.edQtaDefault.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edQtaDefault.Location = New System.Drawing.Point(200, 20)
        Me.edQtaDefault.Maximum = 999
        Me.edQtaDefault.Name = "edQtaDefault"
        Me.edQtaDefault.Size = New System.Drawing.Size(45, 21)
        Me.edQtaDefault.TabIndex = 43
        Me.edQtaDefault.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        '
        'chkForzaArticoliEsistenti
        '
        Me.chkForzaArticoliEsistenti.Location = New System.Drawing.Point(60, 15)
        Me.chkForzaArticoliEsistenti.Name = "chkForzaArticoliEsistenti"
        Me.chkForzaArticoliEsistenti.Size = New System.Drawing.Size(80, 30)
        Me.chkForzaArticoliEsistenti.TabIndex = 37
        Me.chkForzaArticoliEsistenti.Text = "solo articoli già esistenti"
        '
        'chkForzaStagioneArticoli
        '
        Me.chkForzaStagioneArticoli.Location = New System.Drawing.Point(360, 10)
        Me.chkForzaStagioneArticoli.Name = "chkForzaStagioneArticoli"
        Me.chkForzaStagioneArticoli.Size = New System.Drawing.Size(92, 30)
        Me.chkForzaStagioneArticoli.TabIndex = 36
        Me.chkForzaStagioneArticoli.Text = "forza Stagione articoli"
        '
        'cmbStagioneArticolo
        '
        Me.cmbStagioneArticolo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbStagioneArticolo.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbStagioneArticolo.DropListFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStagioneArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStagioneArticolo.Location = New System.Drawing.Point(458, 14)
        Me.cmbStagioneArticolo.Name = "cmbStagioneArticolo"
        Me.cmbStagioneArticolo.Size = New System.Drawing.Size(176, 21)
        Me.cmbStagioneArticolo.TabIndex = 29
        '
        'edAnnoArticolo
        '
        Me.edAnnoArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edAnnoArticolo.Location = New System.Drawing.Point(640, 15)
        Me.edAnnoArticolo.Maximum = 2099
        Me.edAnnoArticolo.Minimum = 2000
        Me.edAnnoArticolo.Name = "edAnnoArticolo"
        Me.edAnnoArticolo.Size = New System.Drawing.Size(59, 21)
        Me.edAnnoArticolo.TabIndex = 30
        Me.edAnnoArticolo.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        Me.edAnnoArticolo.Value = 2005
        '
        'lblViaggio
        '
        Me.lblViaggio.AutoSize = True
        Me.lblViaggio.Location = New System.Drawing.Point(543, 50)
        Me.lblViaggio.Name = "lblViaggio"
        Me.lblViaggio.Size = New System.Drawing.Size(45, 13)
        Me.lblViaggio.TabIndex = 27
        Me.lblViaggio.Text = "Viaggio:"
        '
        'edAnnoStagione
        '
        Me.edAnnoStagione.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DOCTBindingSource, "Anno", True))
        Me.edAnnoStagione.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edAnnoStagione.Location = New System.Drawing.Point(781, 19)
        Me.edAnnoStagione.Maximum = 2099
        Me.edAnnoStagione.Minimum = 2000
        Me.edAnnoStagione.Name = "edAnnoStagione"
        Me.edAnnoStagione.Size = New System.Drawing.Size(59, 21)
        Me.edAnnoStagione.TabIndex = 3
        Me.edAnnoStagione.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        Me.edAnnoStagione.Value = 2005
        '
        'cmbStagione
        '
        Me.cmbStagione.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbStagione.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbStagione.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.DOCTBindingSource, "Stagione", True))
        Me.cmbStagione.DropListFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStagione.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStagione.Location = New System.Drawing.Point(599, 19)
        Me.cmbStagione.Name = "cmbStagione"
        Me.cmbStagione.Size = New System.Drawing.Size(176, 21)
        Me.cmbStagione.TabIndex = 2
        '
        'gbSelezionaPL
        '
        Me.gbSelezionaPL.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbSelezionaPL.BackColor = System.Drawing.Color.Transparent
        Me.gbSelezionaPL.Controls.Add(Me.chkCompletate)
        Me.gbSelezionaPL.Controls.Add(Me.gridDocumenti)
        Me.gbSelezionaPL.Location = New System.Drawing.Point(3, 3)
        Me.gbSelezionaPL.Name = "gbSelezionaPL"
        Me.gbSelezionaPL.Size = New System.Drawing.Size(958, 122)
        Me.gbSelezionaPL.TabIndex = 25
        Me.gbSelezionaPL.Text = "PackingList salvate"
        '
        'chkCompletate
        '
        Me.chkCompletate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkCompletate.Location = New System.Drawing.Point(9, 105)
        Me.chkCompletate.Name = "chkCompletate"
        Me.chkCompletate.Size = New System.Drawing.Size(118, 14)
        Me.chkCompletate.TabIndex = 1
        Me.chkCompletate.Text = " Esportate/Caricate"
        '
        'gridDocumenti
        '
        Me.gridDocumenti.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridDocumenti.BuiltInTextsData = resources.GetString("gridDocumenti.BuiltInTextsData")
        Me.gridDocumenti.ColumnAutoResize = True
        Me.gridDocumenti.DataSource = Me.DOCTBindingSource
        gridDocumenti_DesignTimeLayout.LayoutString = resources.GetString("gridDocumenti_DesignTimeLayout.LayoutString")
        Me.gridDocumenti.DesignTimeLayout = gridDocumenti_DesignTimeLayout
        Me.gridDocumenti.EmptyRows = True
        Me.gridDocumenti.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridDocumenti.FilterRowButtonStyle = Janus.Windows.GridEX.FilterRowButtonStyle.ConditionOperatorDropDown
        Me.gridDocumenti.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.gridDocumenti.GroupByBoxVisible = False
        Me.gridDocumenti.HeaderFormatStyle.FontSize = 8.0!
        Me.gridDocumenti.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.gridDocumenti.Location = New System.Drawing.Point(9, 17)
        Me.gridDocumenti.Name = "gridDocumenti"
        Me.gridDocumenti.Size = New System.Drawing.Size(937, 82)
        Me.gridDocumenti.TabIndex = 0
        '
        'cmdDefinizioni
        '
        Me.cmdDefinizioni.Key = "cmdDefinizioni"
        Me.cmdDefinizioni.Name = "cmdDefinizioni"
        Me.cmdDefinizioni.Shortcut = System.Windows.Forms.Shortcut.F12
        Me.cmdDefinizioni.Text = "Definizioni - F12"
        '
        'Separator1
        '
        Me.Separator1.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator1.Key = "Separator"
        Me.Separator1.Name = "Separator1"
        '
        'cmdDefinizioni1
        '
        Me.cmdDefinizioni1.Key = "cmdDefinizioni"
        Me.cmdDefinizioni1.Name = "cmdDefinizioni1"
        '
        'cmdCancella
        '
        Me.cmdCancella.Key = "cmdCancella"
        Me.cmdCancella.Name = "cmdCancella"
        Me.cmdCancella.Shortcut = System.Windows.Forms.Shortcut.F2
        Me.cmdCancella.Text = "Cancella - F2"
        '
        'cmdCancellaRiga
        '
        Me.cmdCancellaRiga.Key = "cmdCancellaRiga"
        Me.cmdCancellaRiga.Name = "cmdCancellaRiga"
        Me.cmdCancellaRiga.Shortcut = System.Windows.Forms.Shortcut.F3
        Me.cmdCancellaRiga.Text = "Cancella Riga - F3"
        '
        'cmdCancella1
        '
        Me.cmdCancella1.Key = "cmdCancella"
        Me.cmdCancella1.Name = "cmdCancella1"
        '
        'Separator2
        '
        Me.Separator2.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator2.Key = "Separator"
        Me.Separator2.Name = "Separator2"
        '
        'cmdCancellaRiga1
        '
        Me.cmdCancellaRiga1.Key = "cmdCancellaRiga"
        Me.cmdCancellaRiga1.Name = "cmdCancellaRiga1"
        '
        'btnEsportaTxt
        '
        Me.btnEsportaTxt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEsportaTxt.Image = CType(resources.GetObject("btnEsportaTxt.Image"), System.Drawing.Image)
        Me.btnEsportaTxt.ImageSize = New System.Drawing.Size(24, 24)
        Me.btnEsportaTxt.Location = New System.Drawing.Point(660, 374)
        Me.btnEsportaTxt.Name = "btnEsportaTxt"
        Me.btnEsportaTxt.Size = New System.Drawing.Size(94, 36)
        Me.btnEsportaTxt.TabIndex = 3
        Me.btnEsportaTxt.Text = "Crea File - F9"
        Me.btnEsportaTxt.VisualStyle = Janus.Windows.UI.VisualStyle.OfficeXP
        '
        'btnImporta
        '
        Me.btnImporta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImporta.Image = My.Resources.Resources.PackingList_24
        Me.btnImporta.ImageSize = New System.Drawing.Size(24, 24)
        Me.btnImporta.Location = New System.Drawing.Point(560, 374)
        Me.btnImporta.Name = "btnImporta"
        Me.btnImporta.Size = New System.Drawing.Size(94, 36)
        Me.btnImporta.TabIndex = 2
        Me.btnImporta.Text = "Importa - F8"
        Me.btnImporta.VisualStyle = Janus.Windows.UI.VisualStyle.OfficeXP
        '
        'cmdCreaFilePL
        '
        Me.cmdCreaFilePL.Key = "cmdCreaFilePL"
        Me.cmdCreaFilePL.Name = "cmdCreaFilePL"
        Me.cmdCreaFilePL.Shortcut = System.Windows.Forms.Shortcut.F9
        Me.cmdCreaFilePL.Text = "Crea File - F9"
        '
        'cmdImportaPL
        '
        Me.cmdImportaPL.Key = "cmdImportaPL"
        Me.cmdImportaPL.Name = "cmdImportaPL"
        Me.cmdImportaPL.Shortcut = System.Windows.Forms.Shortcut.F8
        Me.cmdImportaPL.Text = "Importa - F8"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.gbSelezionaPL, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.gbDatiPL, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 65.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(964, 368)
        Me.TableLayoutPanel1.TabIndex = 28
        '
        'cmdTaglieColori
        '
        Me.cmdTaglieColori.Key = "cmdTaglieColori"
        Me.cmdTaglieColori.Name = "cmdTaglieColori"
        Me.cmdTaglieColori.Shortcut = System.Windows.Forms.Shortcut.F11
        Me.cmdTaglieColori.Text = "Taglie/Colori - F11"
        '
        'cmdTaglieColori1
        '
        Me.cmdTaglieColori1.Key = "cmdTaglieColori"
        Me.cmdTaglieColori1.Name = "cmdTaglieColori1"
        '
        'Separator3
        '
        Me.Separator3.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator3.Key = "Separator"
        Me.Separator3.Name = "Separator3"
        '
        'dlgSalvaFileBarcode
        '
        Me.dlgSalvaFileBarcode.DefaultExt = "txt"
        Me.dlgSalvaFileBarcode.FileName = "Barcode"
        Me.dlgSalvaFileBarcode.Filter = "File di testo|*.txt"
        Me.dlgSalvaFileBarcode.RestoreDirectory = True
        Me.dlgSalvaFileBarcode.Title = "Salva il documento di stampa barcode"
        '
        'Separator4
        '
        Me.Separator4.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator4.Key = "Separator"
        Me.Separator4.Name = "Separator4"
        '
        'cmdStampaBarcode
        '
        Me.cmdStampaBarcode.Key = "cmdStampaBarcode"
        Me.cmdStampaBarcode.Name = "cmdStampaBarcode"
        Me.cmdStampaBarcode.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.cmdStampaBarcode.Text = "Stampa Barcode - F5"
        '
        'cmdStampaBarcode1
        '
        Me.cmdStampaBarcode1.Key = "cmdStampaBarcode"
        Me.cmdStampaBarcode1.Name = "cmdStampaBarcode1"
        '
        'cmdImportaLista
        '
        Me.cmdImportaLista.Key = "cmdImportaLista"
        Me.cmdImportaLista.Name = "cmdImportaLista"
        Me.cmdImportaLista.Shortcut = System.Windows.Forms.Shortcut.F6
        Me.cmdImportaLista.Text = "Importa lista Barcode - F6"
        '
        'cmdImportaLista1
        '
        Me.cmdImportaLista1.Key = "cmdImportaLista"
        Me.cmdImportaLista1.Name = "cmdImportaLista1"
        '
        'Separator5
        '
        Me.Separator5.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator5.Key = "Separator"
        Me.Separator5.Name = "Separator5"
        '
        'cmdDuplicaPL
        '
        Me.cmdDuplicaPL.Key = "cmdDuplicaPL"
        Me.cmdDuplicaPL.Name = "cmdDuplicaPL"
        Me.cmdDuplicaPL.Shortcut = System.Windows.Forms.Shortcut.F7
        Me.cmdDuplicaPL.Text = "Duplica PL - F7"
        '
        'Separator6
        '
        Me.Separator6.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator6.Key = "Separator"
        Me.Separator6.Name = "Separator6"
        '
        'cmdDuplicaPL1
        '
        Me.cmdDuplicaPL1.Key = "cmdDuplicaPL"
        Me.cmdDuplicaPL1.Name = "cmdDuplicaPL1"
        '
        'Separator7
        '
        Me.Separator7.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator7.Key = "Separator"
        Me.Separator7.Name = "Separator7"
        '
        'Separator8
        '
        Me.Separator8.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator8.Key = "Separator"
        Me.Separator8.Name = "Separator8"
        '
        'cmdImportaListaConAnagrafica
        '
        Me.cmdImportaListaConAnagrafica.Key = "cmdImportaListaConAnagrafica"
        Me.cmdImportaListaConAnagrafica.Name = "cmdImportaListaConAnagrafica"
        Me.cmdImportaListaConAnagrafica.Text = "Importa Con Anagrafica"
        '
        'cmdImportaListaConAnagrafica1
        '
        Me.cmdImportaListaConAnagrafica1.Key = "cmdImportaListaConAnagrafica"
        Me.cmdImportaListaConAnagrafica1.Name = "cmdImportaListaConAnagrafica1"
        '
        'btnControlla
        '
        Me.btnControlla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnControlla.Image = My.Resources.Resources.search_24
        Me.btnControlla.Location = New System.Drawing.Point(1, 374)
        Me.btnControlla.Name = "btnControlla"
        Me.btnControlla.Size = New System.Drawing.Size(94, 36)
        Me.btnControlla.TabIndex = 29
        Me.btnControlla.Text = "Controlla"
        Me.btnControlla.VisualStyle = Janus.Windows.UI.VisualStyle.OfficeXP
        '
        'viewCreaPL
        '
        Me.Name = "viewCreaPL"
        Me.Size = New System.Drawing.Size(978, 471)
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
        CType(Me.gridRighe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DOCDBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DOCTBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbIDNegozio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbFornitore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gbDatiPL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDatiPL.ResumeLayout(False)
        Me.gbDatiPL.PerformLayout()
        CType(Me.gbArticoloDefault, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbArticoloDefault.ResumeLayout(False)
        Me.gbArticoloDefault.PerformLayout()
        CType(Me.gbSelezionaPL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSelezionaPL.ResumeLayout(False)
        CType(Me.gridDocumenti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
