<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class viewBollaToPL
    Inherits DorvoRio.viewBase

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
        Dim gridArchivio_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim Scheme0 As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme()
        Dim cmbIDNegozioDest_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(viewBollaToPL))
        Dim cmbIDNegozio_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox()
        Me.btnCollapse = New Janus.Windows.EditControls.UIButton()
        Me.btnExpand = New Janus.Windows.EditControls.UIButton()
        Me.gridArchivio = New Janus.Windows.GridEX.GridEX()
        Me.BolleT_BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.VisualStyleManager1 = New Janus.Windows.Common.VisualStyleManager(Me.components)
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox()
        Me.btnVisualizza = New Janus.Windows.EditControls.UIButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbDataFine = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.cmbDataIni = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.checkNegozio = New Janus.Windows.EditControls.UICheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbIDNegozioDest = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.cmbIDNegozio = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.edScontoPrezzo = New Janus.Windows.GridEX.EditControls.IntegerUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.edScontoCosto = New Janus.Windows.GridEX.EditControls.IntegerUpDown()
        Me.btnEsci = New Janus.Windows.EditControls.UIButton()
        Me.btnOK = New Janus.Windows.EditControls.UIButton()
        Me.BolleD_BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.cmdEsporta = New Janus.Windows.UI.CommandBars.UICommand("cmdEsporta")
        Me.cmdEsci = New Janus.Windows.UI.CommandBars.UICommand("cmdEsci")
        Me.cmdFiltraMittente = New Janus.Windows.UI.CommandBars.UICommand("cmdFiltraMittente")
        Me.gsconti = New Janus.Windows.EditControls.UIGroupBox()
        Me.chkForzaScontoAPrezzo = New Janus.Windows.EditControls.UICheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmdVisualizza = New Janus.Windows.UI.CommandBars.UICommand("cmdVisualizza")
        Me.btnApplicaPrezzo = New Janus.Windows.EditControls.UIButton()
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
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.gridArchivio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BolleT_BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        CType(Me.cmbIDNegozioDest, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbIDNegozio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BolleD_BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gsconti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gsconti.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdViewManager
        '
        Me.cmdViewManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.cmdEsporta, Me.cmdEsci, Me.cmdFiltraMittente, Me.cmdVisualizza})
        Me.cmdViewManager.VisualStyleManager = Me.VisualStyleManager1
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.DefaultPanelSettings.ActiveCaptionMode = Janus.Windows.UI.Dock.ActiveCaptionMode.Never
        Me.UiPanelManager1.DefaultPanelSettings.AutoHideButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.CaptionDoubleClickAction = Janus.Windows.UI.Dock.CaptionDoubleClickAction.None
        Me.UiPanelManager1.DefaultPanelSettings.CaptionStyle = Janus.Windows.UI.Dock.PanelCaptionStyle.Standard
        Me.UiPanelManager1.DefaultPanelSettings.CloseButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.NoBorderNoBackground
        Me.UiPanelManager1.VisualStyleManager = Me.VisualStyleManager1
        Me.uiPanelProva.Id = New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelProva)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(979, 424), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'TopRebar1
        '
        Me.TopRebar1.Size = New System.Drawing.Size(985, 26)
        '
        'LeftRebar1
        '
        Me.LeftRebar1.Size = New System.Drawing.Size(0, 456)
        '
        'BottomRebar1
        '
        Me.BottomRebar1.Location = New System.Drawing.Point(0, 456)
        Me.BottomRebar1.Size = New System.Drawing.Size(985, 0)
        '
        'RightRebar1
        '
        Me.RightRebar1.Location = New System.Drawing.Point(985, 0)
        Me.RightRebar1.Size = New System.Drawing.Size(0, 456)
        '
        'cmdViewMain
        '
        Me.cmdViewMain.Size = New System.Drawing.Size(985, 26)
        '
        'uiPanelProva
        '
        Me.uiPanelProva.Size = New System.Drawing.Size(979, 424)
        Me.uiPanelProva.Text = "Esporta Trasferimenti in PackingList"
        '
        'uiPanelProvaContainer
        '
        Me.uiPanelProvaContainer.Controls.Add(Me.gsconti)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnEsci)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnOK)
        Me.uiPanelProvaContainer.Controls.Add(Me.UiGroupBox2)
        Me.uiPanelProvaContainer.Controls.Add(Me.UiGroupBox1)
        Me.uiPanelProvaContainer.Size = New System.Drawing.Size(977, 400)
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox1.Controls.Add(Me.btnCollapse)
        Me.UiGroupBox1.Controls.Add(Me.btnExpand)
        Me.UiGroupBox1.Controls.Add(Me.gridArchivio)
        Me.UiGroupBox1.Location = New System.Drawing.Point(8, 6)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(963, 284)
        Me.UiGroupBox1.TabIndex = 9
        Me.UiGroupBox1.Text = "Trasferimenti archiviati"
        Me.UiGroupBox1.VisualStyleManager = Me.VisualStyleManager1
        '
        'btnCollapse
        '
        Me.btnCollapse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCollapse.ButtonStyle = Janus.Windows.EditControls.ButtonStyle.ToolbarButton
        Me.btnCollapse.Location = New System.Drawing.Point(895, 26)
        Me.btnCollapse.Name = "btnCollapse"
        Me.btnCollapse.Size = New System.Drawing.Size(17, 17)
        Me.btnCollapse.TabIndex = 10
        Me.btnCollapse.Text = "-"
        '
        'btnExpand
        '
        Me.btnExpand.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExpand.Location = New System.Drawing.Point(915, 26)
        Me.btnExpand.Name = "btnExpand"
        Me.btnExpand.Size = New System.Drawing.Size(17, 17)
        Me.btnExpand.TabIndex = 9
        Me.btnExpand.Text = "+"
        '
        'gridArchivio
        '
        Me.gridArchivio.AllowChildTableGroups = True
        Me.gridArchivio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gridArchivio.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Trasc" & _
            "ina qui l'intestazione di una colonna per raggruppare per la colonnna</GroupByBo" & _
            "xInfo></LocalizableData>"
        Me.gridArchivio.ColumnAutoResize = True
        Me.gridArchivio.DataSource = Me.BolleT_BindingSource
        gridArchivio_DesignTimeLayout.LayoutString = resources.GetString("gridArchivio_DesignTimeLayout.LayoutString")
        Me.gridArchivio.DesignTimeLayout = gridArchivio_DesignTimeLayout
        Me.gridArchivio.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.gridArchivio.GroupMode = Janus.Windows.GridEX.GroupMode.Collapsed
        Me.gridArchivio.HeaderFormatStyle.TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
        Me.gridArchivio.Hierarchical = True
        Me.gridArchivio.Location = New System.Drawing.Point(8, 20)
        Me.gridArchivio.Name = "gridArchivio"
        Me.gridArchivio.Size = New System.Drawing.Size(946, 255)
        Me.gridArchivio.TabIndex = 0
        Me.gridArchivio.TotalRow = Janus.Windows.GridEX.InheritableBoolean.True
        Me.gridArchivio.TotalRowPosition = Janus.Windows.GridEX.TotalRowPosition.BottomFixed
        Me.gridArchivio.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        Me.gridArchivio.VisualStyleManager = Me.VisualStyleManager1
        '
        'BolleT_BindingSource
        '
        '
        'VisualStyleManager1
        '
        Scheme0.HighlightTextColor = System.Drawing.SystemColors.HighlightText
        Scheme0.Name = "Scheme0"
        Scheme0.Office2007CustomColor = System.Drawing.Color.Empty
        Scheme0.VisualStyle = Janus.Windows.Common.VisualStyle.Office2007
        Me.VisualStyleManager1.ColorSchemes.Add(Scheme0)
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox2.Controls.Add(Me.btnVisualizza)
        Me.UiGroupBox2.Controls.Add(Me.Label4)
        Me.UiGroupBox2.Controls.Add(Me.Label5)
        Me.UiGroupBox2.Controls.Add(Me.cmbDataFine)
        Me.UiGroupBox2.Controls.Add(Me.cmbDataIni)
        Me.UiGroupBox2.Controls.Add(Me.checkNegozio)
        Me.UiGroupBox2.Controls.Add(Me.Label2)
        Me.UiGroupBox2.Controls.Add(Me.cmbIDNegozioDest)
        Me.UiGroupBox2.Controls.Add(Me.cmbIDNegozio)
        Me.UiGroupBox2.Location = New System.Drawing.Point(8, 291)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(566, 96)
        Me.UiGroupBox2.TabIndex = 10
        Me.UiGroupBox2.Text = "Filtro"
        Me.UiGroupBox2.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        Me.UiGroupBox2.VisualStyleManager = Me.VisualStyleManager1
        '
        'btnVisualizza
        '
        Me.btnVisualizza.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnVisualizza.Image = My.Resources.Resources.search_24
        Me.btnVisualizza.Location = New System.Drawing.Point(465, 36)
        Me.btnVisualizza.Name = "btnVisualizza"
        Me.btnVisualizza.Size = New System.Drawing.Size(94, 23)
        Me.btnVisualizza.TabIndex = 100
        Me.btnVisualizza.Text = "Visualizza - F6"
        Me.btnVisualizza.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        Me.btnVisualizza.VisualStyleManager = Me.VisualStyleManager1
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(352, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 13)
        Me.Label4.TabIndex = 99
        Me.Label4.Text = "Al"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(352, 27)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(22, 13)
        Me.Label5.TabIndex = 98
        Me.Label5.Text = "Dal"
        '
        'cmbDataFine
        '
        Me.cmbDataFine.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbDataFine.DropDownCalendar.Name = ""
        Me.cmbDataFine.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2007
        Me.cmbDataFine.Location = New System.Drawing.Point(374, 53)
        Me.cmbDataFine.Name = "cmbDataFine"
        Me.cmbDataFine.Size = New System.Drawing.Size(82, 21)
        Me.cmbDataFine.TabIndex = 97
        Me.cmbDataFine.TodayButtonText = "Oggi"
        Me.cmbDataFine.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2007
        Me.cmbDataFine.VisualStyleManager = Me.VisualStyleManager1
        '
        'cmbDataIni
        '
        Me.cmbDataIni.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbDataIni.DropDownCalendar.Name = ""
        Me.cmbDataIni.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2007
        Me.cmbDataIni.Location = New System.Drawing.Point(374, 23)
        Me.cmbDataIni.Name = "cmbDataIni"
        Me.cmbDataIni.Size = New System.Drawing.Size(82, 21)
        Me.cmbDataIni.TabIndex = 96
        Me.cmbDataIni.TodayButtonText = "Oggi"
        Me.cmbDataIni.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2007
        Me.cmbDataIni.VisualStyleManager = Me.VisualStyleManager1
        '
        'checkNegozio
        '
        Me.checkNegozio.BackColor = System.Drawing.Color.Transparent
        Me.checkNegozio.Location = New System.Drawing.Point(7, 49)
        Me.checkNegozio.Name = "checkNegozio"
        Me.checkNegozio.Size = New System.Drawing.Size(81, 30)
        Me.checkNegozio.TabIndex = 9
        Me.checkNegozio.Text = "Mittente - F7"
        Me.checkNegozio.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        Me.checkNegozio.VisualStyleManager = Me.VisualStyleManager1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(10, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Destinatario"
        '
        'cmbIDNegozioDest
        '
        Me.cmbIDNegozioDest.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbIDNegozioDest.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        cmbIDNegozioDest_DesignTimeLayout.LayoutString = resources.GetString("cmbIDNegozioDest_DesignTimeLayout.LayoutString")
        Me.cmbIDNegozioDest.DesignTimeLayout = cmbIDNegozioDest_DesignTimeLayout
        Me.cmbIDNegozioDest.DisplayMember = "Descrizione"
        Me.cmbIDNegozioDest.Location = New System.Drawing.Point(94, 23)
        Me.cmbIDNegozioDest.Name = "cmbIDNegozioDest"
        Me.cmbIDNegozioDest.SelectedIndex = -1
        Me.cmbIDNegozioDest.SelectedItem = Nothing
        Me.cmbIDNegozioDest.Size = New System.Drawing.Size(249, 21)
        Me.cmbIDNegozioDest.TabIndex = 5
        Me.cmbIDNegozioDest.ValueMember = "Negozio"
        Me.cmbIDNegozioDest.VisualStyleManager = Me.VisualStyleManager1
        '
        'cmbIDNegozio
        '
        Me.cmbIDNegozio.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        cmbIDNegozio_DesignTimeLayout.LayoutString = resources.GetString("cmbIDNegozio_DesignTimeLayout.LayoutString")
        Me.cmbIDNegozio.DesignTimeLayout = cmbIDNegozio_DesignTimeLayout
        Me.cmbIDNegozio.DisplayMember = "Descrizione"
        Me.cmbIDNegozio.Location = New System.Drawing.Point(94, 53)
        Me.cmbIDNegozio.Name = "cmbIDNegozio"
        Me.cmbIDNegozio.SelectedIndex = -1
        Me.cmbIDNegozio.SelectedItem = Nothing
        Me.cmbIDNegozio.Size = New System.Drawing.Size(249, 21)
        Me.cmbIDNegozio.TabIndex = 1
        Me.cmbIDNegozio.ValueMember = "Negozio"
        Me.cmbIDNegozio.VisualStyleManager = Me.VisualStyleManager1
        '
        'edScontoPrezzo
        '
        Me.edScontoPrezzo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edScontoPrezzo.Increment = 10
        Me.edScontoPrezzo.Location = New System.Drawing.Point(93, 41)
        Me.edScontoPrezzo.Minimum = -100
        Me.edScontoPrezzo.Name = "edScontoPrezzo"
        Me.edScontoPrezzo.Size = New System.Drawing.Size(66, 22)
        Me.edScontoPrezzo.TabIndex = 15
        Me.edScontoPrezzo.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        Me.edScontoPrezzo.VisualStyleManager = Me.VisualStyleManager1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "su prezzo"
        '
        'edScontoCosto
        '
        Me.edScontoCosto.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edScontoCosto.Increment = 10
        Me.edScontoCosto.Location = New System.Drawing.Point(93, 17)
        Me.edScontoCosto.MaxLength = 4
        Me.edScontoCosto.Minimum = -100
        Me.edScontoCosto.Name = "edScontoCosto"
        Me.edScontoCosto.Size = New System.Drawing.Size(66, 22)
        Me.edScontoCosto.TabIndex = 14
        Me.edScontoCosto.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        Me.edScontoCosto.VisualStyleManager = Me.VisualStyleManager1
        '
        'btnEsci
        '
        Me.btnEsci.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEsci.Image = My.Resources.Resources.button_cancel_24
        Me.btnEsci.Location = New System.Drawing.Point(879, 364)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(92, 23)
        Me.btnEsci.TabIndex = 12
        Me.btnEsci.Text = "Esci -F4"
        Me.btnEsci.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        Me.btnEsci.VisualStyleManager = Me.VisualStyleManager1
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(781, 364)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(92, 23)
        Me.btnOK.TabIndex = 11
        Me.btnOK.Text = "Esporta - F10"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        Me.btnOK.VisualStyleManager = Me.VisualStyleManager1
        '
        'BolleD_BindingSource
        '
        Me.BolleD_BindingSource.DataSource = Me.BolleT_BindingSource
        '
        'cmdEsporta
        '
        Me.cmdEsporta.Key = "cmdEsporta"
        Me.cmdEsporta.Name = "cmdEsporta"
        Me.cmdEsporta.Shortcut = System.Windows.Forms.Shortcut.F10
        Me.cmdEsporta.Text = "Esporta - F10"
        '
        'cmdEsci
        '
        Me.cmdEsci.Key = "cmdEsci"
        Me.cmdEsci.Name = "cmdEsci"
        Me.cmdEsci.Shortcut = System.Windows.Forms.Shortcut.F4
        Me.cmdEsci.Text = "Esci - F4"
        '
        'cmdFiltraMittente
        '
        Me.cmdFiltraMittente.Key = "cmdFiltraMittente"
        Me.cmdFiltraMittente.Name = "cmdFiltraMittente"
        Me.cmdFiltraMittente.Shortcut = System.Windows.Forms.Shortcut.F7
        Me.cmdFiltraMittente.Text = "Mittente - F7"
        '
        'gsconti
        '
        Me.gsconti.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gsconti.BackColor = System.Drawing.Color.Transparent
        Me.gsconti.Controls.Add(Me.btnApplicaPrezzo)
        Me.gsconti.Controls.Add(Me.chkForzaScontoAPrezzo)
        Me.gsconti.Controls.Add(Me.Label7)
        Me.gsconti.Controls.Add(Me.Label6)
        Me.gsconti.Controls.Add(Me.edScontoCosto)
        Me.gsconti.Controls.Add(Me.Label3)
        Me.gsconti.Controls.Add(Me.edScontoPrezzo)
        Me.gsconti.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gsconti.Location = New System.Drawing.Point(581, 291)
        Me.gsconti.Name = "gsconti"
        Me.gsconti.Size = New System.Drawing.Size(189, 96)
        Me.gsconti.TabIndex = 13
        Me.gsconti.Text = "Sconto(+ applica /- rimuovi)"
        Me.gsconti.VisualStyleManager = Me.VisualStyleManager1
        '
        'chkForzaScontoAPrezzo
        '
        Me.chkForzaScontoAPrezzo.BackColor = System.Drawing.Color.Transparent
        Me.chkForzaScontoAPrezzo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkForzaScontoAPrezzo.Location = New System.Drawing.Point(5, 20)
        Me.chkForzaScontoAPrezzo.Name = "chkForzaScontoAPrezzo"
        Me.chkForzaScontoAPrezzo.Size = New System.Drawing.Size(81, 20)
        Me.chkForzaScontoAPrezzo.TabIndex = 18
        Me.chkForzaScontoAPrezzo.Text = "su costo"
        Me.chkForzaScontoAPrezzo.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        Me.chkForzaScontoAPrezzo.VisualStyleManager = Me.VisualStyleManager1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(161, 46)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(18, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "%"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(161, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(18, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "%"
        '
        'cmdVisualizza
        '
        Me.cmdVisualizza.Key = "cmdVisualizza"
        Me.cmdVisualizza.Name = "cmdVisualizza"
        Me.cmdVisualizza.Shortcut = System.Windows.Forms.Shortcut.F6
        Me.cmdVisualizza.Text = "Visualizza - F6"
        '
        'btnApplicaPrezzo
        '
        Me.btnApplicaPrezzo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnApplicaPrezzo.Image = My.Resources.Resources.Bolla_32_32
        Me.btnApplicaPrezzo.Location = New System.Drawing.Point(5, 70)
        Me.btnApplicaPrezzo.Name = "btnApplicaPrezzo"
        Me.btnApplicaPrezzo.Size = New System.Drawing.Size(175, 23)
        Me.btnApplicaPrezzo.TabIndex = 101
        Me.btnApplicaPrezzo.Text = "Applica % a Prezzo"
        Me.btnApplicaPrezzo.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        Me.btnApplicaPrezzo.VisualStyleManager = Me.VisualStyleManager1
        '
        'viewBollaToPL
        '
        Me.Name = "viewBollaToPL"
        Me.Size = New System.Drawing.Size(985, 456)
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
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        CType(Me.gridArchivio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BolleT_BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        Me.UiGroupBox2.PerformLayout()
        CType(Me.cmbIDNegozioDest, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbIDNegozio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BolleD_BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gsconti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gsconti.ResumeLayout(False)
        Me.gsconti.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents gridArchivio As Janus.Windows.GridEX.GridEX
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbIDNegozioDest As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents cmbIDNegozio As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents btnEsci As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents checkNegozio As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents edScontoPrezzo As Janus.Windows.GridEX.EditControls.IntegerUpDown
    Friend WithEvents edScontoCosto As Janus.Windows.GridEX.EditControls.IntegerUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BolleT_BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents BolleD_BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents cmdEsporta As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdEsci As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdFiltraMittente As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbDataFine As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents cmbDataIni As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents gsconti As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents cmdVisualizza As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents btnVisualizza As Janus.Windows.EditControls.UIButton
    Friend WithEvents VisualStyleManager1 As Janus.Windows.Common.VisualStyleManager
    Friend WithEvents btnCollapse As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnExpand As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkForzaScontoAPrezzo As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents btnApplicaPrezzo As Janus.Windows.EditControls.UIButton

End Class
