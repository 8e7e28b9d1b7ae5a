Partial Public Class viewFidelity
    Inherits viewBase

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim gridFidelity_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim cmbCircuito_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim gridMovimenti_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim UiComboBoxItem1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Dim UiComboBoxItem2 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(viewFidelity))
        Dim gridPromo_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.gSelezione = New Janus.Windows.EditControls.UIGroupBox
        Me.gridFidelity = New Janus.Windows.GridEX.GridEX
        Me.uitPromo = New Janus.Windows.UI.Tab.UITab
        Me.UiTabPage1 = New Janus.Windows.UI.Tab.UITabPage
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.ccFineValidita = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label19 = New System.Windows.Forms.Label
        Me.edRagSoc1 = New Janus.Windows.GridEX.EditControls.EditBox
        Me.chkAbilitata = New Janus.Windows.EditControls.UICheckBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.cmbCircuito = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Label16 = New System.Windows.Forms.Label
        Me.gridMovimenti = New Janus.Windows.GridEX.GridEX
        Me.Label1 = New System.Windows.Forms.Label
        Me.edCarta = New Janus.Windows.GridEX.EditControls.EditBox
        Me.gbPromo = New Janus.Windows.EditControls.UIGroupBox
        Me.btnEmettiBuono = New Janus.Windows.EditControls.UIButton
        Me.edScontoMax = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.edPuntiRichiesti = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.edPromo = New Janus.Windows.GridEX.EditControls.EditBox
        Me.btnStornaPunti = New Janus.Windows.EditControls.UIButton
        Me.edPunti = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.edSconto = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.btnAggiungiPunti = New Janus.Windows.EditControls.UIButton
        Me.Label11 = New System.Windows.Forms.Label
        Me.btnAzzeraPunti = New Janus.Windows.EditControls.UIButton
        Me.Label10 = New System.Windows.Forms.Label
        Me.uitDatiPromo = New Janus.Windows.UI.Tab.UITabPage
        Me.gbAna = New Janus.Windows.EditControls.UIGroupBox
        Me.btnSelezionaCliente = New Janus.Windows.EditControls.UIButton
        Me.edIDCliente = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.edCellulare = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.edEmail = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.edTelefono = New Janus.Windows.GridEX.EditControls.EditBox
        Me.cmbSesso = New Janus.Windows.EditControls.UIComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.ccNascita = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label8 = New System.Windows.Forms.Label
        Me.edIndirizzo = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.edCitta = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.edCAP = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.edProvincia = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.edPaese = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.edRagSociale = New Janus.Windows.GridEX.EditControls.EditBox
        Me.btnCreaCliente = New Janus.Windows.EditControls.UIButton
        Me.uitContatti = New Janus.Windows.UI.Tab.UITabPage
        Me.gNote = New Janus.Windows.EditControls.UIGroupBox
        Me.edNote = New Janus.Windows.GridEX.EditControls.EditBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox
        Me.gridPromo = New Janus.Windows.GridEX.GridEX
        Me.btnSalva = New Janus.Windows.EditControls.UIButton
        Me.btnEsci = New Janus.Windows.EditControls.UIButton
        Me.cmdNuovaCard = New Janus.Windows.UI.CommandBars.UICommand("cmdNuovaCard")
        Me.cmdDisabilitaCard = New Janus.Windows.UI.CommandBars.UICommand("cmdDisabilitaCard")
        Me.cmdNuovaPromo = New Janus.Windows.UI.CommandBars.UICommand("cmdNuovaPromo")
        Me.cmdAttivaPromoFide = New Janus.Windows.UI.CommandBars.UICommand("cmdAttivaPromoFide")
        Me.cmdDisattivaPromoFide = New Janus.Windows.UI.CommandBars.UICommand("cmdDisattivaPromoFide")
        Me.cmdEditaPromo = New Janus.Windows.UI.CommandBars.UICommand("cmdEditaPromo")
        Me.cmdNuovo1 = New Janus.Windows.UI.CommandBars.UICommand("cmdNuovaCard")
        Me.cmdDisabilita1 = New Janus.Windows.UI.CommandBars.UICommand("cmdDisabilitaCard")
        Me.Separator1 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdAttivaPromoFide1 = New Janus.Windows.UI.CommandBars.UICommand("cmdAttivaPromoFide")
        Me.cmdDisattivaPromoFide1 = New Janus.Windows.UI.CommandBars.UICommand("cmdDisattivaPromoFide")
        Me.Separator2 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdNuovaPromo1 = New Janus.Windows.UI.CommandBars.UICommand("cmdNuovaPromo")
        Me.cmdEditaPromo1 = New Janus.Windows.UI.CommandBars.UICommand("cmdEditaPromo")
        Me.cmdEsportaFidelity = New Janus.Windows.UI.CommandBars.UICommand("cmdEsportaFidelity")
        Me.Separator3 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdEsportaFidelity1 = New Janus.Windows.UI.CommandBars.UICommand("cmdEsportaFidelity")
        Me.GridEXExporter1 = New Janus.Windows.GridEX.Export.GridEXExporter(Me.components)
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
        CType(Me.gridFidelity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uitPromo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uitPromo.SuspendLayout()
        Me.UiTabPage1.SuspendLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        CType(Me.cmbCircuito, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridMovimenti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gbPromo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbPromo.SuspendLayout()
        Me.uitDatiPromo.SuspendLayout()
        CType(Me.gbAna, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAna.SuspendLayout()
        Me.uitContatti.SuspendLayout()
        CType(Me.gNote, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gNote.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.gridPromo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdViewManager
        '
        Me.cmdViewManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.cmdNuovaCard, Me.cmdDisabilitaCard, Me.cmdNuovaPromo, Me.cmdAttivaPromoFide, Me.cmdDisattivaPromoFide, Me.cmdEditaPromo, Me.cmdEsportaFidelity})
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.DefaultPanelSettings.ActiveCaptionMode = Janus.Windows.UI.Dock.ActiveCaptionMode.Always
        Me.UiPanelManager1.DefaultPanelSettings.AutoHideButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.CaptionDoubleClickAction = Janus.Windows.UI.Dock.CaptionDoubleClickAction.Maximize
        Me.UiPanelManager1.DefaultPanelSettings.CaptionStyle = Janus.Windows.UI.Dock.PanelCaptionStyle.UseAreaStyle
        Me.UiPanelManager1.DefaultPanelSettings.CloseButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormatStyle
        Me.uiPanelProva.Id = New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelProva)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(1002, 552), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'TopRebar1
        '
        Me.TopRebar1.Size = New System.Drawing.Size(1008, 28)
        '
        'LeftRebar1
        '
        Me.LeftRebar1.Size = New System.Drawing.Size(0, 586)
        '
        'BottomRebar1
        '
        Me.BottomRebar1.Location = New System.Drawing.Point(0, 586)
        Me.BottomRebar1.Size = New System.Drawing.Size(1008, 0)
        '
        'RightRebar1
        '
        Me.RightRebar1.Location = New System.Drawing.Point(1008, 0)
        Me.RightRebar1.Size = New System.Drawing.Size(0, 586)
        '
        'cmdViewMain
        '
        Me.cmdViewMain.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.cmdNuovo1, Me.cmdDisabilita1, Me.Separator1, Me.cmdAttivaPromoFide1, Me.cmdDisattivaPromoFide1, Me.Separator2, Me.cmdNuovaPromo1, Me.cmdEditaPromo1, Me.Separator3, Me.cmdEsportaFidelity1})
        Me.cmdViewMain.Size = New System.Drawing.Size(1008, 28)
        '
        'uiPanelProva
        '
        Me.uiPanelProva.Location = New System.Drawing.Point(3, 31)
        Me.uiPanelProva.Size = New System.Drawing.Size(1002, 552)
        Me.uiPanelProva.Text = "CarteFedeltà"
        '
        'uiPanelProvaContainer
        '
        Me.uiPanelProvaContainer.Controls.Add(Me.TableLayoutPanel1)
        Me.uiPanelProvaContainer.Margin = New System.Windows.Forms.Padding(0)
        Me.uiPanelProvaContainer.Size = New System.Drawing.Size(1000, 528)
        '
        'gSelezione
        '
        Me.gSelezione.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gSelezione.BackColor = System.Drawing.Color.Transparent
        Me.gSelezione.Controls.Add(Me.gridFidelity)
        Me.gSelezione.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gSelezione.Location = New System.Drawing.Point(3, 3)
        Me.gSelezione.Name = "gSelezione"
        Me.gSelezione.Size = New System.Drawing.Size(382, 286)
        Me.gSelezione.TabIndex = 1
        Me.gSelezione.Text = "Seleziona Carta"
        '
        'gridFidelity
        '
        Me.gridFidelity.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.False
        Me.gridFidelity.AlternatingColors = True
        Me.gridFidelity.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Lavender
        Me.gridFidelity.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridFidelity.AutoEdit = True
        Me.gridFidelity.BuiltInTextsData = resources.GetString("gridFidelity.BuiltInTextsData")
        Me.gridFidelity.CellToolTip = Janus.Windows.GridEX.CellToolTip.ShowAlways
        gridFidelity_DesignTimeLayout.LayoutString = resources.GetString("gridFidelity_DesignTimeLayout.LayoutString")
        Me.gridFidelity.DesignTimeLayout = gridFidelity_DesignTimeLayout
        Me.gridFidelity.DynamicFiltering = True
        Me.gridFidelity.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridFidelity.FilterRowButtonStyle = Janus.Windows.GridEX.FilterRowButtonStyle.ConditionOperatorDropDown
        Me.gridFidelity.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.gridFidelity.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.gridFidelity.Location = New System.Drawing.Point(7, 21)
        Me.gridFidelity.Name = "gridFidelity"
        Me.gridFidelity.RowHeaderFormatStyle.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        Me.gridFidelity.Size = New System.Drawing.Size(370, 259)
        Me.gridFidelity.TabIndex = 27
        Me.gridFidelity.UpdateMode = Janus.Windows.GridEX.UpdateMode.Manual
        Me.gridFidelity.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'uitPromo
        '
        Me.uitPromo.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.SetColumnSpan(Me.uitPromo, 2)
        Me.uitPromo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uitPromo.Location = New System.Drawing.Point(391, 3)
        Me.uitPromo.Name = "uitPromo"
        Me.TableLayoutPanel1.SetRowSpan(Me.uitPromo, 2)
        Me.uitPromo.Size = New System.Drawing.Size(606, 481)
        Me.uitPromo.TabIndex = 2
        Me.uitPromo.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.UiTabPage1, Me.uitDatiPromo, Me.uitContatti})
        Me.uitPromo.TabsStateStyles.FormatStyle.BackColor = System.Drawing.Color.Transparent
        Me.uitPromo.VisualStyle = Janus.Windows.UI.Tab.TabVisualStyle.OneNote2003
        '
        'UiTabPage1
        '
        Me.UiTabPage1.Controls.Add(Me.UiGroupBox2)
        Me.UiTabPage1.Controls.Add(Me.gbPromo)
        Me.UiTabPage1.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage1.Name = "UiTabPage1"
        Me.UiTabPage1.Size = New System.Drawing.Size(604, 459)
        Me.UiTabPage1.TabStop = True
        Me.UiTabPage1.Text = "Carta"
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox2.Controls.Add(Me.Label20)
        Me.UiGroupBox2.Controls.Add(Me.ccFineValidita)
        Me.UiGroupBox2.Controls.Add(Me.Label19)
        Me.UiGroupBox2.Controls.Add(Me.edRagSoc1)
        Me.UiGroupBox2.Controls.Add(Me.chkAbilitata)
        Me.UiGroupBox2.Controls.Add(Me.Label17)
        Me.UiGroupBox2.Controls.Add(Me.cmbCircuito)
        Me.UiGroupBox2.Controls.Add(Me.Label16)
        Me.UiGroupBox2.Controls.Add(Me.gridMovimenti)
        Me.UiGroupBox2.Controls.Add(Me.Label1)
        Me.UiGroupBox2.Controls.Add(Me.edCarta)
        Me.UiGroupBox2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UiGroupBox2.Location = New System.Drawing.Point(6, 134)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(598, 322)
        Me.UiGroupBox2.TabIndex = 8
        Me.UiGroupBox2.Text = "Dati Carta"
        Me.UiGroupBox2.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(434, 19)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(64, 13)
        Me.Label20.TabIndex = 38
        Me.Label20.Text = "Fine validità"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ccFineValidita
        '
        Me.ccFineValidita.DropDownCalendar.Name = ""
        Me.ccFineValidita.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2003
        Me.ccFineValidita.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ccFineValidita.IsNullDate = True
        Me.ccFineValidita.Location = New System.Drawing.Point(437, 36)
        Me.ccFineValidita.MaxDate = New Date(2049, 12, 31, 0, 0, 0, 0)
        Me.ccFineValidita.MinDate = New Date(2010, 1, 1, 0, 0, 0, 0)
        Me.ccFineValidita.Name = "ccFineValidita"
        Me.ccFineValidita.Nullable = True
        Me.ccFineValidita.NullButtonText = "Nessuna"
        Me.ccFineValidita.ShowNullButton = True
        Me.ccFineValidita.Size = New System.Drawing.Size(82, 21)
        Me.ccFineValidita.TabIndex = 37
        Me.ccFineValidita.TodayButtonText = "Oggi"
        Me.ccFineValidita.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2003
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(10, 65)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(64, 13)
        Me.Label19.TabIndex = 36
        Me.Label19.Text = "Intestatario"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edRagSoc1
        '
        Me.edRagSoc1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edRagSoc1.BackColor = System.Drawing.Color.White
        Me.edRagSoc1.ButtonFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edRagSoc1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edRagSoc1.Location = New System.Drawing.Point(10, 81)
        Me.edRagSoc1.MaxLength = 150
        Me.edRagSoc1.Name = "edRagSoc1"
        Me.edRagSoc1.Size = New System.Drawing.Size(580, 22)
        Me.edRagSoc1.TabIndex = 2
        '
        'chkAbilitata
        '
        Me.chkAbilitata.AutoCheck = False
        Me.chkAbilitata.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAbilitata.Location = New System.Drawing.Point(525, 35)
        Me.chkAbilitata.Name = "chkAbilitata"
        Me.chkAbilitata.Size = New System.Drawing.Size(67, 23)
        Me.chkAbilitata.TabIndex = 35
        Me.chkAbilitata.Text = "abilitata"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(9, 114)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(55, 13)
        Me.Label17.TabIndex = 33
        Me.Label17.Text = "Movimenti"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbCircuito
        '
        Me.cmbCircuito.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        cmbCircuito_DesignTimeLayout.LayoutString = resources.GetString("cmbCircuito_DesignTimeLayout.LayoutString")
        Me.cmbCircuito.DesignTimeLayout = cmbCircuito_DesignTimeLayout
        Me.cmbCircuito.DisplayMember = "descrizione"
        Me.cmbCircuito.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCircuito.Location = New System.Drawing.Point(282, 35)
        Me.cmbCircuito.Name = "cmbCircuito"
        Me.cmbCircuito.ReadOnly = True
        Me.cmbCircuito.SelectedIndex = -1
        Me.cmbCircuito.SelectedItem = Nothing
        Me.cmbCircuito.SelectInDataSource = True
        Me.cmbCircuito.Size = New System.Drawing.Size(146, 22)
        Me.cmbCircuito.TabIndex = 1
        Me.cmbCircuito.ValueMember = "codice"
        Me.cmbCircuito.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(282, 19)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(43, 13)
        Me.Label16.TabIndex = 33
        Me.Label16.Text = "Circuito"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gridMovimenti
        '
        Me.gridMovimenti.AlternatingColors = True
        Me.gridMovimenti.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.gridMovimenti.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridMovimenti.AutoEdit = True
        Me.gridMovimenti.BuiltInTextsData = resources.GetString("gridMovimenti.BuiltInTextsData")
        Me.gridMovimenti.CellToolTip = Janus.Windows.GridEX.CellToolTip.ShowAlways
        Me.gridMovimenti.ColumnAutoResize = True
        gridMovimenti_DesignTimeLayout.LayoutString = resources.GetString("gridMovimenti_DesignTimeLayout.LayoutString")
        Me.gridMovimenti.DesignTimeLayout = gridMovimenti_DesignTimeLayout
        Me.gridMovimenti.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridMovimenti.FilterRowButtonStyle = Janus.Windows.GridEX.FilterRowButtonStyle.ConditionOperatorDropDown
        Me.gridMovimenti.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.gridMovimenti.GroupByBoxVisible = False
        Me.gridMovimenti.Location = New System.Drawing.Point(10, 130)
        Me.gridMovimenti.Name = "gridMovimenti"
        Me.gridMovimenti.Size = New System.Drawing.Size(580, 186)
        Me.gridMovimenti.TabIndex = 3
        Me.gridMovimenti.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Codice"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edCarta
        '
        Me.edCarta.BackColor = System.Drawing.Color.White
        Me.edCarta.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.edCarta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edCarta.Location = New System.Drawing.Point(10, 35)
        Me.edCarta.MaxLength = 50
        Me.edCarta.Name = "edCarta"
        Me.edCarta.ReadOnly = True
        Me.edCarta.Size = New System.Drawing.Size(266, 22)
        Me.edCarta.TabIndex = 0
        '
        'gbPromo
        '
        Me.gbPromo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbPromo.BackColor = System.Drawing.Color.Transparent
        Me.gbPromo.Controls.Add(Me.btnEmettiBuono)
        Me.gbPromo.Controls.Add(Me.edScontoMax)
        Me.gbPromo.Controls.Add(Me.Label22)
        Me.gbPromo.Controls.Add(Me.edPuntiRichiesti)
        Me.gbPromo.Controls.Add(Me.Label21)
        Me.gbPromo.Controls.Add(Me.edPromo)
        Me.gbPromo.Controls.Add(Me.btnStornaPunti)
        Me.gbPromo.Controls.Add(Me.edPunti)
        Me.gbPromo.Controls.Add(Me.edSconto)
        Me.gbPromo.Controls.Add(Me.Label12)
        Me.gbPromo.Controls.Add(Me.btnAggiungiPunti)
        Me.gbPromo.Controls.Add(Me.Label11)
        Me.gbPromo.Controls.Add(Me.btnAzzeraPunti)
        Me.gbPromo.Controls.Add(Me.Label10)
        Me.gbPromo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbPromo.Location = New System.Drawing.Point(3, 6)
        Me.gbPromo.Name = "gbPromo"
        Me.gbPromo.Size = New System.Drawing.Size(598, 122)
        Me.gbPromo.TabIndex = 0
        Me.gbPromo.Text = "Dati Promozione"
        '
        'btnEmettiBuono
        '
        Me.btnEmettiBuono.Location = New System.Drawing.Point(524, 24)
        Me.btnEmettiBuono.Name = "btnEmettiBuono"
        Me.btnEmettiBuono.Size = New System.Drawing.Size(67, 37)
        Me.btnEmettiBuono.TabIndex = 38
        Me.btnEmettiBuono.Text = "Emetti Buono"
        '
        'edScontoMax
        '
        Me.edScontoMax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edScontoMax.FormatMask = Janus.Windows.GridEX.NumericEditFormatMask.Currency
        Me.edScontoMax.FormatString = "c2"
        Me.edScontoMax.Location = New System.Drawing.Point(274, 37)
        Me.edScontoMax.Name = "edScontoMax"
        Me.edScontoMax.ReadOnly = True
        Me.edScontoMax.Size = New System.Drawing.Size(98, 22)
        Me.edScontoMax.TabIndex = 2
        Me.edScontoMax.Text = "€ 0,00"
        Me.edScontoMax.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(274, 21)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(84, 13)
        Me.Label22.TabIndex = 37
        Me.Label22.Text = "Val. Sconto Max"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edPuntiRichiesti
        '
        Me.edPuntiRichiesti.DecimalDigits = 0
        Me.edPuntiRichiesti.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edPuntiRichiesti.FormatString = "n0"
        Me.edPuntiRichiesti.Location = New System.Drawing.Point(187, 37)
        Me.edPuntiRichiesti.Name = "edPuntiRichiesti"
        Me.edPuntiRichiesti.ReadOnly = True
        Me.edPuntiRichiesti.Size = New System.Drawing.Size(80, 22)
        Me.edPuntiRichiesti.TabIndex = 1
        Me.edPuntiRichiesti.Text = "0"
        Me.edPuntiRichiesti.Value = CType(0UI, UInteger)
        Me.edPuntiRichiesti.ValueType = Janus.Windows.GridEX.NumericEditValueType.UInt32
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(187, 21)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(73, 13)
        Me.Label21.TabIndex = 33
        Me.Label21.Text = "Punti Richiesti"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edPromo
        '
        Me.edPromo.BackColor = System.Drawing.Color.White
        Me.edPromo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.edPromo.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edPromo.Location = New System.Drawing.Point(6, 37)
        Me.edPromo.MaxLength = 50
        Me.edPromo.Name = "edPromo"
        Me.edPromo.ReadOnly = True
        Me.edPromo.Size = New System.Drawing.Size(178, 23)
        Me.edPromo.TabIndex = 0
        '
        'btnStornaPunti
        '
        Me.btnStornaPunti.Location = New System.Drawing.Point(451, 76)
        Me.btnStornaPunti.Name = "btnStornaPunti"
        Me.btnStornaPunti.Size = New System.Drawing.Size(67, 37)
        Me.btnStornaPunti.TabIndex = 7
        Me.btnStornaPunti.Text = "Storna Punti"
        '
        'edPunti
        '
        Me.edPunti.DecimalDigits = 2
        Me.edPunti.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edPunti.FormatString = "n0"
        Me.edPunti.Location = New System.Drawing.Point(187, 84)
        Me.edPunti.Name = "edPunti"
        Me.edPunti.ReadOnly = True
        Me.edPunti.Size = New System.Drawing.Size(80, 22)
        Me.edPunti.TabIndex = 4
        Me.edPunti.Text = "0"
        Me.edPunti.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'edSconto
        '
        Me.edSconto.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edSconto.FormatMask = Janus.Windows.GridEX.NumericEditFormatMask.Currency
        Me.edSconto.FormatString = "c2"
        Me.edSconto.Location = New System.Drawing.Point(273, 84)
        Me.edSconto.Name = "edSconto"
        Me.edSconto.ReadOnly = True
        Me.edSconto.Size = New System.Drawing.Size(99, 22)
        Me.edSconto.TabIndex = 5
        Me.edSconto.Text = "€ 0,00"
        Me.edSconto.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(273, 67)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(40, 13)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "Sconto"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAggiungiPunti
        '
        Me.btnAggiungiPunti.Location = New System.Drawing.Point(378, 76)
        Me.btnAggiungiPunti.Name = "btnAggiungiPunti"
        Me.btnAggiungiPunti.Size = New System.Drawing.Size(67, 37)
        Me.btnAggiungiPunti.TabIndex = 6
        Me.btnAggiungiPunti.Text = "Aggiungi Punti"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(187, 67)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(31, 13)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Punti"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAzzeraPunti
        '
        Me.btnAzzeraPunti.Location = New System.Drawing.Point(524, 76)
        Me.btnAzzeraPunti.Name = "btnAzzeraPunti"
        Me.btnAzzeraPunti.Size = New System.Drawing.Size(67, 37)
        Me.btnAzzeraPunti.TabIndex = 8
        Me.btnAzzeraPunti.Text = "Azzera Punti"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(9, 21)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(62, 13)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Promozione"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uitDatiPromo
        '
        Me.uitDatiPromo.Controls.Add(Me.gbAna)
        Me.uitDatiPromo.Location = New System.Drawing.Point(1, 21)
        Me.uitDatiPromo.Name = "uitDatiPromo"
        Me.uitDatiPromo.Size = New System.Drawing.Size(604, 459)
        Me.uitDatiPromo.TabStop = True
        Me.uitDatiPromo.Text = "Anagrafica"
        '
        'gbAna
        '
        Me.gbAna.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbAna.BackColor = System.Drawing.Color.Transparent
        Me.gbAna.Controls.Add(Me.btnSelezionaCliente)
        Me.gbAna.Controls.Add(Me.edIDCliente)
        Me.gbAna.Controls.Add(Me.Label18)
        Me.gbAna.Controls.Add(Me.edCellulare)
        Me.gbAna.Controls.Add(Me.Label13)
        Me.gbAna.Controls.Add(Me.Label14)
        Me.gbAna.Controls.Add(Me.edEmail)
        Me.gbAna.Controls.Add(Me.Label15)
        Me.gbAna.Controls.Add(Me.edTelefono)
        Me.gbAna.Controls.Add(Me.cmbSesso)
        Me.gbAna.Controls.Add(Me.Label9)
        Me.gbAna.Controls.Add(Me.ccNascita)
        Me.gbAna.Controls.Add(Me.Label8)
        Me.gbAna.Controls.Add(Me.edIndirizzo)
        Me.gbAna.Controls.Add(Me.Label3)
        Me.gbAna.Controls.Add(Me.Label4)
        Me.gbAna.Controls.Add(Me.edCitta)
        Me.gbAna.Controls.Add(Me.Label5)
        Me.gbAna.Controls.Add(Me.edCAP)
        Me.gbAna.Controls.Add(Me.Label6)
        Me.gbAna.Controls.Add(Me.edProvincia)
        Me.gbAna.Controls.Add(Me.Label7)
        Me.gbAna.Controls.Add(Me.edPaese)
        Me.gbAna.Controls.Add(Me.Label2)
        Me.gbAna.Controls.Add(Me.edRagSociale)
        Me.gbAna.Controls.Add(Me.btnCreaCliente)
        Me.gbAna.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbAna.Location = New System.Drawing.Point(3, 3)
        Me.gbAna.Name = "gbAna"
        Me.gbAna.Size = New System.Drawing.Size(598, 451)
        Me.gbAna.TabIndex = 5
        Me.gbAna.Text = "Dati Anagrafici"
        '
        'btnSelezionaCliente
        '
        Me.btnSelezionaCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelezionaCliente.Image = My.Resources.Resources.search_24
        Me.btnSelezionaCliente.Location = New System.Drawing.Point(162, 25)
        Me.btnSelezionaCliente.Name = "btnSelezionaCliente"
        Me.btnSelezionaCliente.Size = New System.Drawing.Size(80, 38)
        Me.btnSelezionaCliente.TabIndex = 56
        Me.btnSelezionaCliente.Text = "seleziona Cliente"
        '
        'edIDCliente
        '
        Me.edIDCliente.BackColor = System.Drawing.Color.WhiteSmoke
        Me.edIDCliente.DisabledBackColor = System.Drawing.Color.WhiteSmoke
        Me.edIDCliente.Enabled = False
        Me.edIDCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edIDCliente.Location = New System.Drawing.Point(9, 39)
        Me.edIDCliente.Name = "edIDCliente"
        Me.edIDCliente.ReadOnly = True
        Me.edIDCliente.Size = New System.Drawing.Size(46, 21)
        Me.edIDCliente.TabIndex = 54
        Me.edIDCliente.TabStop = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(9, 25)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(54, 13)
        Me.Label18.TabIndex = 55
        Me.Label18.Text = "ID Cliente"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edCellulare
        '
        Me.edCellulare.BackColor = System.Drawing.Color.White
        Me.edCellulare.ButtonFont = New System.Drawing.Font("Tahoma", 8.25!)
        Me.edCellulare.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edCellulare.Location = New System.Drawing.Point(197, 303)
        Me.edCellulare.MaxLength = 20
        Me.edCellulare.Name = "edCellulare"
        Me.edCellulare.Size = New System.Drawing.Size(184, 21)
        Me.edCellulare.TabIndex = 7
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label13.Location = New System.Drawing.Point(194, 287)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(48, 13)
        Me.Label13.TabIndex = 51
        Me.Label13.Text = "Cellulare"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(6, 328)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(35, 13)
        Me.Label14.TabIndex = 52
        Me.Label14.Text = "e-mail"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edEmail
        '
        Me.edEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edEmail.BackColor = System.Drawing.Color.White
        Me.edEmail.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.edEmail.Location = New System.Drawing.Point(6, 344)
        Me.edEmail.MaxLength = 50
        Me.edEmail.Name = "edEmail"
        Me.edEmail.Size = New System.Drawing.Size(375, 21)
        Me.edEmail.TabIndex = 8
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label15.Location = New System.Drawing.Point(6, 287)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(49, 13)
        Me.Label15.TabIndex = 50
        Me.Label15.Text = "Telefono"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edTelefono
        '
        Me.edTelefono.BackColor = System.Drawing.Color.White
        Me.edTelefono.ButtonFont = New System.Drawing.Font("Tahoma", 8.25!)
        Me.edTelefono.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edTelefono.Location = New System.Drawing.Point(6, 303)
        Me.edTelefono.MaxLength = 20
        Me.edTelefono.Name = "edTelefono"
        Me.edTelefono.Size = New System.Drawing.Size(182, 21)
        Me.edTelefono.TabIndex = 6
        '
        'cmbSesso
        '
        Me.cmbSesso.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        UiComboBoxItem1.FormatStyle.Alpha = 0
        UiComboBoxItem1.IsSeparator = False
        UiComboBoxItem1.Text = "Maschio"
        UiComboBoxItem1.Value = "M"
        UiComboBoxItem2.FormatStyle.Alpha = 0
        UiComboBoxItem2.IsSeparator = False
        UiComboBoxItem2.Text = "Femmina"
        UiComboBoxItem2.Value = "F"
        Me.cmbSesso.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UiComboBoxItem1, UiComboBoxItem2})
        Me.cmbSesso.Location = New System.Drawing.Point(6, 406)
        Me.cmbSesso.Name = "cmbSesso"
        Me.cmbSesso.Size = New System.Drawing.Size(118, 21)
        Me.cmbSesso.TabIndex = 9
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(131, 393)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(78, 13)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Data di nascita"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ccNascita
        '
        Me.ccNascita.DropDownCalendar.Name = ""
        Me.ccNascita.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ccNascita.IsNullDate = True
        Me.ccNascita.Location = New System.Drawing.Point(134, 406)
        Me.ccNascita.MaxDate = New Date(2049, 12, 31, 0, 0, 0, 0)
        Me.ccNascita.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.ccNascita.Name = "ccNascita"
        Me.ccNascita.Nullable = True
        Me.ccNascita.NullButtonText = "Nessuna"
        Me.ccNascita.ShowNullButton = True
        Me.ccNascita.Size = New System.Drawing.Size(82, 21)
        Me.ccNascita.TabIndex = 10
        Me.ccNascita.TodayButtonText = "Oggi"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(6, 392)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 13)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Sesso"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edIndirizzo
        '
        Me.edIndirizzo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edIndirizzo.BackColor = System.Drawing.Color.White
        Me.edIndirizzo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edIndirizzo.Location = New System.Drawing.Point(6, 145)
        Me.edIndirizzo.MaxLength = 150
        Me.edIndirizzo.Multiline = True
        Me.edIndirizzo.Name = "edIndirizzo"
        Me.edIndirizzo.Size = New System.Drawing.Size(572, 41)
        Me.edIndirizzo.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 130)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Indirizzo"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(69, 195)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Città"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edCitta
        '
        Me.edCitta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edCitta.BackColor = System.Drawing.Color.White
        Me.edCitta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edCitta.Location = New System.Drawing.Point(72, 209)
        Me.edCitta.MaxLength = 50
        Me.edCitta.Name = "edCitta"
        Me.edCitta.Size = New System.Drawing.Size(506, 21)
        Me.edCitta.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 195)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "CAP"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edCAP
        '
        Me.edCAP.BackColor = System.Drawing.Color.White
        Me.edCAP.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edCAP.Location = New System.Drawing.Point(6, 209)
        Me.edCAP.MaxLength = 20
        Me.edCAP.Name = "edCAP"
        Me.edCAP.Size = New System.Drawing.Size(49, 21)
        Me.edCAP.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 236)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Prov."
        '
        'edProvincia
        '
        Me.edProvincia.BackColor = System.Drawing.Color.White
        Me.edProvincia.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edProvincia.Location = New System.Drawing.Point(6, 249)
        Me.edProvincia.MaxLength = 20
        Me.edProvincia.Name = "edProvincia"
        Me.edProvincia.Size = New System.Drawing.Size(49, 21)
        Me.edProvincia.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(68, 236)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Nazione"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edPaese
        '
        Me.edPaese.BackColor = System.Drawing.Color.White
        Me.edPaese.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edPaese.Location = New System.Drawing.Point(68, 249)
        Me.edPaese.MaxLength = 50
        Me.edPaese.Name = "edPaese"
        Me.edPaese.Size = New System.Drawing.Size(56, 21)
        Me.edPaese.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Intestatario"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edRagSociale
        '
        Me.edRagSociale.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edRagSociale.BackColor = System.Drawing.Color.White
        Me.edRagSociale.ButtonFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edRagSociale.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edRagSociale.Location = New System.Drawing.Point(6, 92)
        Me.edRagSociale.MaxLength = 150
        Me.edRagSociale.Name = "edRagSociale"
        Me.edRagSociale.Size = New System.Drawing.Size(572, 21)
        Me.edRagSociale.TabIndex = 0
        '
        'btnCreaCliente
        '
        Me.btnCreaCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCreaCliente.Image = My.Resources.Resources.Operatore_32
        Me.btnCreaCliente.Location = New System.Drawing.Point(72, 25)
        Me.btnCreaCliente.Name = "btnCreaCliente"
        Me.btnCreaCliente.Size = New System.Drawing.Size(80, 38)
        Me.btnCreaCliente.TabIndex = 30
        Me.btnCreaCliente.Text = "crea Cliente"
        '
        'uitContatti
        '
        Me.uitContatti.Controls.Add(Me.gNote)
        Me.uitContatti.Location = New System.Drawing.Point(1, 21)
        Me.uitContatti.Name = "uitContatti"
        Me.uitContatti.Size = New System.Drawing.Size(604, 459)
        Me.uitContatti.TabStop = True
        Me.uitContatti.Text = "Note"
        '
        'gNote
        '
        Me.gNote.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gNote.BackColor = System.Drawing.Color.Transparent
        Me.gNote.Controls.Add(Me.edNote)
        Me.gNote.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gNote.Location = New System.Drawing.Point(3, 3)
        Me.gNote.Name = "gNote"
        Me.gNote.Size = New System.Drawing.Size(598, 451)
        Me.gNote.TabIndex = 49
        Me.gNote.Text = "Note"
        '
        'edNote
        '
        Me.edNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edNote.BackColor = System.Drawing.Color.White
        Me.edNote.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.edNote.Location = New System.Drawing.Point(11, 22)
        Me.edNote.MaxLength = 255
        Me.edNote.Multiline = True
        Me.edNote.Name = "edNote"
        Me.edNote.Size = New System.Drawing.Size(574, 145)
        Me.edNote.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 43.54658!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 56.45342!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.Controls.Add(Me.UiGroupBox1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.gSelezione, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.uitPromo, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSalva, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.btnEsci, 2, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1000, 528)
        Me.TableLayoutPanel1.TabIndex = 7
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox1.Controls.Add(Me.gridPromo)
        Me.UiGroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UiGroupBox1.Location = New System.Drawing.Point(3, 295)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(382, 189)
        Me.UiGroupBox1.TabIndex = 28
        Me.UiGroupBox1.Text = "Promozioni carta"
        '
        'gridPromo
        '
        Me.gridPromo.AlternatingColors = True
        Me.gridPromo.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Lavender
        Me.gridPromo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridPromo.AutoEdit = True
        Me.gridPromo.BuiltInTextsData = resources.GetString("gridPromo.BuiltInTextsData")
        Me.gridPromo.CellToolTip = Janus.Windows.GridEX.CellToolTip.ShowAlways
        Me.gridPromo.ColumnAutoResize = True
        gridPromo_DesignTimeLayout.LayoutString = resources.GetString("gridPromo_DesignTimeLayout.LayoutString")
        Me.gridPromo.DesignTimeLayout = gridPromo_DesignTimeLayout
        Me.gridPromo.DynamicFiltering = True
        Me.gridPromo.EmptyRows = True
        Me.gridPromo.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridPromo.FilterRowButtonStyle = Janus.Windows.GridEX.FilterRowButtonStyle.ConditionOperatorDropDown
        Me.gridPromo.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.gridPromo.GroupByBoxVisible = False
        Me.gridPromo.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.gridPromo.Location = New System.Drawing.Point(7, 20)
        Me.gridPromo.Name = "gridPromo"
        Me.gridPromo.RowHeaderFormatStyle.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        Me.gridPromo.Size = New System.Drawing.Size(370, 163)
        Me.gridPromo.TabIndex = 27
        Me.gridPromo.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'btnSalva
        '
        Me.btnSalva.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnSalva.Image = My.Resources.Resources.bottone_ok_24
        Me.btnSalva.Location = New System.Drawing.Point(786, 496)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Size = New System.Drawing.Size(102, 23)
        Me.btnSalva.TabIndex = 0
        Me.btnSalva.Text = "Conferma - F10"
        Me.btnSalva.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnEsci
        '
        Me.btnEsci.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnEsci.Image = My.Resources.Resources.button_cancel_24
        Me.btnEsci.Location = New System.Drawing.Point(895, 496)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(102, 23)
        Me.btnEsci.TabIndex = 1
        Me.btnEsci.Text = "Esci - F4"
        Me.btnEsci.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdNuovaCard
        '
        Me.cmdNuovaCard.Key = "cmdNuovaCard"
        Me.cmdNuovaCard.Name = "cmdNuovaCard"
        Me.cmdNuovaCard.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.cmdNuovaCard.Text = "Nuova Card"
        '
        'cmdDisabilitaCard
        '
        Me.cmdDisabilitaCard.Key = "cmdDisabilitaCard"
        Me.cmdDisabilitaCard.Name = "cmdDisabilitaCard"
        Me.cmdDisabilitaCard.Shortcut = System.Windows.Forms.Shortcut.F2
        Me.cmdDisabilitaCard.Text = "Disabilita Card"
        '
        'cmdNuovaPromo
        '
        Me.cmdNuovaPromo.Key = "cmdNuovaPromo"
        Me.cmdNuovaPromo.Name = "cmdNuovaPromo"
        Me.cmdNuovaPromo.Shortcut = System.Windows.Forms.Shortcut.F7
        Me.cmdNuovaPromo.Text = "Nuova Promo - F7"
        '
        'cmdAttivaPromoFide
        '
        Me.cmdAttivaPromoFide.Key = "cmdAttivaPromoFide"
        Me.cmdAttivaPromoFide.Name = "cmdAttivaPromoFide"
        Me.cmdAttivaPromoFide.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.cmdAttivaPromoFide.Text = "Attiva Promo - F5"
        '
        'cmdDisattivaPromoFide
        '
        Me.cmdDisattivaPromoFide.Key = "cmdDisattivaPromoFide"
        Me.cmdDisattivaPromoFide.Name = "cmdDisattivaPromoFide"
        Me.cmdDisattivaPromoFide.Shortcut = System.Windows.Forms.Shortcut.F6
        Me.cmdDisattivaPromoFide.Text = "Disattiva Promo - F6"
        '
        'cmdEditaPromo
        '
        Me.cmdEditaPromo.Key = "cmdEditaPromo"
        Me.cmdEditaPromo.Name = "cmdEditaPromo"
        Me.cmdEditaPromo.Shortcut = System.Windows.Forms.Shortcut.F8
        Me.cmdEditaPromo.Text = "Disabilita Promo - F8"
        '
        'cmdNuovo1
        '
        Me.cmdNuovo1.Key = "cmdNuovaCard"
        Me.cmdNuovo1.Name = "cmdNuovo1"
        Me.cmdNuovo1.Text = "Nuova Card - F1"
        '
        'cmdDisabilita1
        '
        Me.cmdDisabilita1.Key = "cmdDisabilitaCard"
        Me.cmdDisabilita1.Name = "cmdDisabilita1"
        Me.cmdDisabilita1.Text = "Disabilita Card - F2"
        '
        'Separator1
        '
        Me.Separator1.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator1.Key = "Separator"
        Me.Separator1.Name = "Separator1"
        '
        'cmdAttivaPromoFide1
        '
        Me.cmdAttivaPromoFide1.Key = "cmdAttivaPromoFide"
        Me.cmdAttivaPromoFide1.Name = "cmdAttivaPromoFide1"
        '
        'cmdDisattivaPromoFide1
        '
        Me.cmdDisattivaPromoFide1.Key = "cmdDisattivaPromoFide"
        Me.cmdDisattivaPromoFide1.Name = "cmdDisattivaPromoFide1"
        Me.cmdDisattivaPromoFide1.Shortcut = System.Windows.Forms.Shortcut.F6
        Me.cmdDisattivaPromoFide1.Text = "Disattiva Promo - F6"
        '
        'Separator2
        '
        Me.Separator2.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator2.Key = "Separator"
        Me.Separator2.Name = "Separator2"
        '
        'cmdNuovaPromo1
        '
        Me.cmdNuovaPromo1.Key = "cmdNuovaPromo"
        Me.cmdNuovaPromo1.Name = "cmdNuovaPromo1"
        '
        'cmdEditaPromo1
        '
        Me.cmdEditaPromo1.Key = "cmdEditaPromo"
        Me.cmdEditaPromo1.Name = "cmdEditaPromo1"
        Me.cmdEditaPromo1.Text = "Edita Promo - F8"
        '
        'cmdEsportaFidelity
        '
        Me.cmdEsportaFidelity.Key = "cmdEsportaFidelity"
        Me.cmdEsportaFidelity.Name = "cmdEsportaFidelity"
        Me.cmdEsportaFidelity.Shortcut = System.Windows.Forms.Shortcut.F9
        Me.cmdEsportaFidelity.Text = "Esporta Lista Card - F9"
        '
        'Separator3
        '
        Me.Separator3.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator3.Key = "Separator"
        Me.Separator3.Name = "Separator3"
        '
        'cmdEsportaFidelity1
        '
        Me.cmdEsportaFidelity1.Key = "cmdEsportaFidelity"
        Me.cmdEsportaFidelity1.Name = "cmdEsportaFidelity1"
        '
        'viewFidelity
        '
        Me.Name = "viewFidelity"
        Me.Size = New System.Drawing.Size(1008, 586)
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
        CType(Me.gridFidelity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uitPromo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uitPromo.ResumeLayout(False)
        Me.UiTabPage1.ResumeLayout(False)
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        Me.UiGroupBox2.PerformLayout()
        CType(Me.cmbCircuito, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridMovimenti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gbPromo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbPromo.ResumeLayout(False)
        Me.gbPromo.PerformLayout()
        Me.uitDatiPromo.ResumeLayout(False)
        CType(Me.gbAna, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAna.ResumeLayout(False)
        Me.gbAna.PerformLayout()
        Me.uitContatti.ResumeLayout(False)
        CType(Me.gNote, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gNote.ResumeLayout(False)
        Me.gNote.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        CType(Me.gridPromo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
