<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class viewFornitori
    Inherits DorvoRio.viewBase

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
        Dim gridCliente_Layout_0 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(viewFornitori))
        Me.gSelezione = New Janus.Windows.EditControls.UIGroupBox()
        Me.gridCliente = New Janus.Windows.GridEX.GridEX()
        Me.btnEsci = New Janus.Windows.EditControls.UIButton()
        Me.Esci = New Janus.Windows.UI.CommandBars.UICommand("Esci")
        Me.gCliente = New Janus.Windows.EditControls.UIGroupBox()
        Me.edCodice = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.edNote = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.edEMail = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.edFax = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.edTelefono = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.edPaese = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label7 = New System.Windows.Forms.Label()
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
        Me.Label10 = New System.Windows.Forms.Label()
        Me.gDestinazioneMerce = New Janus.Windows.EditControls.UIGroupBox()
        Me.edPaeseMerce = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.edProvinciaMerce = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.edCAPMerce = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.edCittaMerce = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.edIndirizzoMerce = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.btnSalva = New Janus.Windows.EditControls.UIButton()
        Me.Conferma = New Janus.Windows.UI.CommandBars.UICommand("Conferma")
        Me.Nuovo = New Janus.Windows.UI.CommandBars.UICommand("Nuovo")
        Me.Nuovo1 = New Janus.Windows.UI.CommandBars.UICommand("Nuovo")
        Me.Separator1 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Cancella = New Janus.Windows.UI.CommandBars.UICommand("Cancella")
        Me.Cancella1 = New Janus.Windows.UI.CommandBars.UICommand("Cancella")
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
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
        CType(Me.gSelezione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gSelezione.SuspendLayout()
        CType(Me.gridCliente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gCliente, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gCliente.SuspendLayout()
        CType(Me.gDestinazioneMerce, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gDestinazioneMerce.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdViewManager
        '
        Me.cmdViewManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.Esci, Me.Conferma, Me.Nuovo, Me.Cancella})
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.DefaultPanelSettings.ActiveCaptionMode = Janus.Windows.UI.Dock.ActiveCaptionMode.DocumentTabSelected
        Me.UiPanelManager1.DefaultPanelSettings.AutoHideButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.CaptionDoubleClickAction = Janus.Windows.UI.Dock.CaptionDoubleClickAction.Maximize
        Me.UiPanelManager1.DefaultPanelSettings.CaptionStyle = Janus.Windows.UI.Dock.PanelCaptionStyle.VS2005
        Me.UiPanelManager1.DefaultPanelSettings.CloseButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.VS2005
        Me.uiPanelProva.Id = New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelProva)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(778, 385), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'TopRebar1
        '
        Me.TopRebar1.Size = New System.Drawing.Size(784, 28)
        '
        'LeftRebar1
        '
        Me.LeftRebar1.Size = New System.Drawing.Size(0, 419)
        '
        'BottomRebar1
        '
        Me.BottomRebar1.Location = New System.Drawing.Point(0, 419)
        Me.BottomRebar1.Size = New System.Drawing.Size(784, 0)
        '
        'RightRebar1
        '
        Me.RightRebar1.Location = New System.Drawing.Point(784, 0)
        Me.RightRebar1.Size = New System.Drawing.Size(0, 419)
        '
        'cmdViewMain
        '
        Me.cmdViewMain.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.Nuovo1, Me.Separator1, Me.Cancella1})
        Me.cmdViewMain.Size = New System.Drawing.Size(784, 28)
        '
        'uiPanelProva
        '
        Me.uiPanelProva.Location = New System.Drawing.Point(3, 31)
        Me.uiPanelProva.Size = New System.Drawing.Size(778, 385)
        Me.uiPanelProva.TabStop = False
        Me.uiPanelProva.Text = "Anagrafica Fornitori"
        '
        'uiPanelProvaContainer
        '
        Me.uiPanelProvaContainer.Controls.Add(Me.TableLayoutPanel1)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnSalva)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnEsci)
        Me.uiPanelProvaContainer.Size = New System.Drawing.Size(776, 361)
        Me.uiPanelProvaContainer.TabStop = False
        '
        'gSelezione
        '
        Me.gSelezione.BackColor = System.Drawing.Color.Transparent
        Me.gSelezione.Controls.Add(Me.gridCliente)
        Me.gSelezione.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gSelezione.Location = New System.Drawing.Point(3, 3)
        Me.gSelezione.Name = "gSelezione"
        Me.TableLayoutPanel1.SetRowSpan(Me.gSelezione, 2)
        Me.gSelezione.Size = New System.Drawing.Size(301, 313)
        Me.gSelezione.TabIndex = 0
        Me.gSelezione.Text = "Seleziona Fornitore"
        '
        'gridCliente
        '
        Me.gridCliente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gridCliente.ColumnAutoResize = True
        gridCliente_Layout_0.LayoutString = resources.GetString("gridCliente_DesignTimeLayout.LayoutString")
        Me.gridCliente.DesignTimeLayout = gridCliente_Layout_0
        Me.gridCliente.DynamicFiltering = True
        Me.gridCliente.EmptyRows = True
        Me.gridCliente.FilterMode = Janus.Windows.GridEX.FilterMode.Manual
        Me.gridCliente.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.gridCliente.GroupByBoxVisible = False
        Me.gridCliente.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.gridCliente.Location = New System.Drawing.Point(9, 17)
        Me.gridCliente.Name = "gridCliente"
        Me.gridCliente.Size = New System.Drawing.Size(284, 292)
        Me.gridCliente.TabIndex = 27
        Me.gridCliente.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'btnEsci
        '
        Me.btnEsci.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEsci.Image = My.Resources.Resources.button_cancel_24
        Me.btnEsci.Location = New System.Drawing.Point(658, 328)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(102, 23)
        Me.btnEsci.TabIndex = 4
        Me.btnEsci.Text = "Esci - F4"
        Me.btnEsci.VisualStyle = Janus.Windows.UI.VisualStyle.OfficeXP
        '
        'Esci
        '
        Me.Esci.Key = "Esci"
        Me.Esci.Name = "Esci"
        Me.Esci.Shortcut = System.Windows.Forms.Shortcut.F4
        Me.Esci.Text = "Esci - F4"
        '
        'gCliente
        '
        Me.gCliente.BackColor = System.Drawing.Color.Transparent
        Me.gCliente.Controls.Add(Me.edCodice)
        Me.gCliente.Controls.Add(Me.Label8)
        Me.gCliente.Controls.Add(Me.edNote)
        Me.gCliente.Controls.Add(Me.Label12)
        Me.gCliente.Controls.Add(Me.edEMail)
        Me.gCliente.Controls.Add(Me.Label11)
        Me.gCliente.Controls.Add(Me.edFax)
        Me.gCliente.Controls.Add(Me.edTelefono)
        Me.gCliente.Controls.Add(Me.Label9)
        Me.gCliente.Controls.Add(Me.edPaese)
        Me.gCliente.Controls.Add(Me.Label7)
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
        Me.gCliente.Controls.Add(Me.Label10)
        Me.gCliente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gCliente.Location = New System.Drawing.Point(310, 3)
        Me.gCliente.Name = "gCliente"
        Me.gCliente.Size = New System.Drawing.Size(455, 206)
        Me.gCliente.TabIndex = 1
        Me.gCliente.Text = "Dati Fornitore"
        '
        'edCodice
        '
        Me.edCodice.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edCodice.Location = New System.Drawing.Point(62, 41)
        Me.edCodice.MaxLength = 3
        Me.edCodice.Name = "edCodice"
        Me.edCodice.Size = New System.Drawing.Size(68, 21)
        Me.edCodice.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 45)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(43, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Codice:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edNote
        '
        Me.edNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edNote.BackColor = System.Drawing.Color.White
        Me.edNote.Location = New System.Drawing.Point(62, 181)
        Me.edNote.MaxLength = 255
        Me.edNote.Multiline = True
        Me.edNote.Name = "edNote"
        Me.edNote.Size = New System.Drawing.Size(385, 22)
        Me.edNote.TabIndex = 11
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(6, 185)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(58, 13)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "note:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edEMail
        '
        Me.edEMail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edEMail.BackColor = System.Drawing.Color.White
        Me.edEMail.Location = New System.Drawing.Point(317, 158)
        Me.edEMail.Name = "edEMail"
        Me.edEMail.Size = New System.Drawing.Size(130, 21)
        Me.edEMail.TabIndex = 10
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(290, 162)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(58, 13)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "mail:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edFax
        '
        Me.edFax.BackColor = System.Drawing.Color.White
        Me.edFax.Location = New System.Drawing.Point(190, 158)
        Me.edFax.MaxLength = 20
        Me.edFax.Name = "edFax"
        Me.edFax.Size = New System.Drawing.Size(94, 21)
        Me.edFax.TabIndex = 9
        '
        'edTelefono
        '
        Me.edTelefono.BackColor = System.Drawing.Color.White
        Me.edTelefono.Location = New System.Drawing.Point(62, 158)
        Me.edTelefono.MaxLength = 20
        Me.edTelefono.Name = "edTelefono"
        Me.edTelefono.Size = New System.Drawing.Size(94, 21)
        Me.edTelefono.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(6, 162)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 13)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Tel.:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edPaese
        '
        Me.edPaese.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edPaese.BackColor = System.Drawing.Color.White
        Me.edPaese.Location = New System.Drawing.Point(224, 133)
        Me.edPaese.MaxLength = 50
        Me.edPaese.Name = "edPaese"
        Me.edPaese.Size = New System.Drawing.Size(221, 21)
        Me.edPaese.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(178, 137)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Nazione:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edProvincia
        '
        Me.edProvincia.BackColor = System.Drawing.Color.White
        Me.edProvincia.Location = New System.Drawing.Point(146, 133)
        Me.edProvincia.MaxLength = 20
        Me.edProvincia.Name = "edProvincia"
        Me.edProvincia.Size = New System.Drawing.Size(30, 21)
        Me.edProvincia.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(112, 137)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Prov.:"
        '
        'edCAP
        '
        Me.edCAP.BackColor = System.Drawing.Color.White
        Me.edCAP.Location = New System.Drawing.Point(62, 133)
        Me.edCAP.MaxLength = 20
        Me.edCAP.Name = "edCAP"
        Me.edCAP.Size = New System.Drawing.Size(49, 21)
        Me.edCAP.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(7, 137)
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
        Me.edCitta.Location = New System.Drawing.Point(62, 109)
        Me.edCitta.MaxLength = 50
        Me.edCitta.Name = "edCitta"
        Me.edCitta.Size = New System.Drawing.Size(384, 21)
        Me.edCitta.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(7, 114)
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
        Me.edIndirizzo.Location = New System.Drawing.Point(62, 65)
        Me.edIndirizzo.MaxLength = 150
        Me.edIndirizzo.Multiline = True
        Me.edIndirizzo.Name = "edIndirizzo"
        Me.edIndirizzo.Size = New System.Drawing.Size(384, 41)
        Me.edIndirizzo.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(7, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Indirizzo:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edRagSociale
        '
        Me.edRagSociale.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edRagSociale.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edRagSociale.ButtonFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edRagSociale.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edRagSociale.Location = New System.Drawing.Point(62, 17)
        Me.edRagSociale.MaxLength = 150
        Me.edRagSociale.Name = "edRagSociale"
        Me.edRagSociale.Size = New System.Drawing.Size(384, 21)
        Me.edRagSociale.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 21)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Rag. Soc.:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edPIVA
        '
        Me.edPIVA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edPIVA.BackColor = System.Drawing.Color.White
        Me.edPIVA.Location = New System.Drawing.Point(209, 41)
        Me.edPIVA.MaxLength = 50
        Me.edPIVA.Name = "edPIVA"
        Me.edPIVA.Size = New System.Drawing.Size(236, 21)
        Me.edPIVA.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(174, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "P.IVA:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(164, 162)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(36, 13)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Fax:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gDestinazioneMerce
        '
        Me.gDestinazioneMerce.BackColor = System.Drawing.Color.Transparent
        Me.gDestinazioneMerce.Controls.Add(Me.edPaeseMerce)
        Me.gDestinazioneMerce.Controls.Add(Me.Label15)
        Me.gDestinazioneMerce.Controls.Add(Me.edProvinciaMerce)
        Me.gDestinazioneMerce.Controls.Add(Me.Label16)
        Me.gDestinazioneMerce.Controls.Add(Me.edCAPMerce)
        Me.gDestinazioneMerce.Controls.Add(Me.Label17)
        Me.gDestinazioneMerce.Controls.Add(Me.edCittaMerce)
        Me.gDestinazioneMerce.Controls.Add(Me.Label19)
        Me.gDestinazioneMerce.Controls.Add(Me.edIndirizzoMerce)
        Me.gDestinazioneMerce.Controls.Add(Me.Label20)
        Me.gDestinazioneMerce.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gDestinazioneMerce.Location = New System.Drawing.Point(310, 215)
        Me.gDestinazioneMerce.Name = "gDestinazioneMerce"
        Me.gDestinazioneMerce.Size = New System.Drawing.Size(455, 101)
        Me.gDestinazioneMerce.TabIndex = 2
        Me.gDestinazioneMerce.Text = "Dati Destinazione Merce"
        '
        'edPaeseMerce
        '
        Me.edPaeseMerce.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edPaeseMerce.Location = New System.Drawing.Point(224, 76)
        Me.edPaeseMerce.MaxLength = 50
        Me.edPaeseMerce.Name = "edPaeseMerce"
        Me.edPaeseMerce.Size = New System.Drawing.Size(221, 21)
        Me.edPaeseMerce.TabIndex = 4
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(178, 80)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(49, 13)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Nazione:"
        '
        'edProvinciaMerce
        '
        Me.edProvinciaMerce.Location = New System.Drawing.Point(146, 76)
        Me.edProvinciaMerce.MaxLength = 20
        Me.edProvinciaMerce.Name = "edProvinciaMerce"
        Me.edProvinciaMerce.Size = New System.Drawing.Size(30, 21)
        Me.edProvinciaMerce.TabIndex = 3
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(112, 80)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(37, 13)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "Prov.:"
        '
        'edCAPMerce
        '
        Me.edCAPMerce.Location = New System.Drawing.Point(63, 76)
        Me.edCAPMerce.MaxLength = 20
        Me.edCAPMerce.Name = "edCAPMerce"
        Me.edCAPMerce.Size = New System.Drawing.Size(48, 21)
        Me.edCAPMerce.TabIndex = 2
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(7, 80)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(31, 13)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "CAP:"
        '
        'edCittaMerce
        '
        Me.edCittaMerce.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edCittaMerce.Location = New System.Drawing.Point(63, 52)
        Me.edCittaMerce.MaxLength = 50
        Me.edCittaMerce.Name = "edCittaMerce"
        Me.edCittaMerce.Size = New System.Drawing.Size(382, 21)
        Me.edCittaMerce.TabIndex = 1
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(8, 52)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(34, 13)
        Me.Label19.TabIndex = 1
        Me.Label19.Text = "Città:"
        '
        'edIndirizzoMerce
        '
        Me.edIndirizzoMerce.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edIndirizzoMerce.Location = New System.Drawing.Point(63, 17)
        Me.edIndirizzoMerce.MaxLength = 150
        Me.edIndirizzoMerce.Multiline = True
        Me.edIndirizzoMerce.Name = "edIndirizzoMerce"
        Me.edIndirizzoMerce.Size = New System.Drawing.Size(382, 32)
        Me.edIndirizzoMerce.TabIndex = 0
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(8, 27)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(51, 13)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "Indirizzo:"
        '
        'btnSalva
        '
        Me.btnSalva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalva.Image = My.Resources.Resources.bottone_ok_24
        Me.btnSalva.Location = New System.Drawing.Point(550, 328)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Size = New System.Drawing.Size(102, 23)
        Me.btnSalva.TabIndex = 3
        Me.btnSalva.Text = "Conferma - F10"
        Me.btnSalva.VisualStyle = Janus.Windows.UI.VisualStyle.OfficeXP
        '
        'Conferma
        '
        Me.Conferma.Key = "Conferma"
        Me.Conferma.Name = "Conferma"
        Me.Conferma.Shortcut = System.Windows.Forms.Shortcut.F10
        Me.Conferma.Text = "Conferma - F10"
        '
        'Nuovo
        '
        Me.Nuovo.Key = "Nuovo"
        Me.Nuovo.Name = "Nuovo"
        Me.Nuovo.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.Nuovo.Text = "Nuovo - F1"
        '
        'Nuovo1
        '
        Me.Nuovo1.Key = "Nuovo"
        Me.Nuovo1.Name = "Nuovo1"
        '
        'Separator1
        '
        Me.Separator1.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator1.Key = "Separator"
        Me.Separator1.Name = "Separator1"
        '
        'Cancella
        '
        Me.Cancella.Key = "Cancella"
        Me.Cancella.Name = "Cancella"
        Me.Cancella.Shortcut = System.Windows.Forms.Shortcut.F2
        Me.Cancella.Text = "Cancella - F2"
        '
        'Cancella1
        '
        Me.Cancella1.Key = "Cancella"
        Me.Cancella1.Name = "Cancella1"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.gSelezione, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.gDestinazioneMerce, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.gCliente, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(5, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.77116!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.22884!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(768, 319)
        Me.TableLayoutPanel1.TabIndex = 32
        '
        'viewFornitori
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Name = "viewFornitori"
        Me.Size = New System.Drawing.Size(784, 419)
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
        CType(Me.gSelezione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gSelezione.ResumeLayout(False)
        CType(Me.gridCliente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gCliente, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gCliente.ResumeLayout(False)
        Me.gCliente.PerformLayout()
        CType(Me.gDestinazioneMerce, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gDestinazioneMerce.ResumeLayout(False)
        Me.gDestinazioneMerce.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gSelezione As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents btnEsci As Janus.Windows.EditControls.UIButton
    Friend WithEvents Esci As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents gCliente As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents edIndirizzo As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents edRagSociale As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents edPIVA As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents edCitta As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents edProvincia As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents edCAP As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents gDestinazioneMerce As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents edPaeseMerce As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents edProvinciaMerce As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents edCAPMerce As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents edCittaMerce As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents edIndirizzoMerce As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents edEMail As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents edFax As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents edTelefono As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents edPaese As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Conferma As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Nuovo As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Nuovo1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents btnSalva As Janus.Windows.EditControls.UIButton
    Friend WithEvents edNote As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Separator1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Cancella As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Cancella1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents edCodice As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents gridCliente As Janus.Windows.GridEX.GridEX
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
End Class
