<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class viewArticoliPromo
    Inherits viewBase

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
        Dim IDNegozioLabel As System.Windows.Forms.Label
        Dim FornitoreLabel As System.Windows.Forms.Label
        Dim DataddtLabel As System.Windows.Forms.Label
        Dim NumeroddtLabel As System.Windows.Forms.Label
        Dim Label1 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim Label4 As System.Windows.Forms.Label
        Dim Label5 As System.Windows.Forms.Label
        Dim Label6 As System.Windows.Forms.Label
        Dim Label7 As System.Windows.Forms.Label
        Dim Label8 As System.Windows.Forms.Label
        Dim Label9 As System.Windows.Forms.Label
        Dim grdNegozi_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim gridRighe_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim gridPromo_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(viewArticoliPromo))
        gridPromo_DesignTimeLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.gbDatiPL = New Janus.Windows.EditControls.UIGroupBox()
        Me.UiTab1 = New Janus.Windows.UI.Tab.UITab()
        Me.UiTabPage1 = New Janus.Windows.UI.Tab.UITabPage()
        Me.edQtaVendita = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.optPercentuale = New Janus.Windows.EditControls.UIRadioButton()
        Me.optValore = New Janus.Windows.EditControls.UIRadioButton()
        Me.grpSconto = New Janus.Windows.EditControls.UIGroupBox()
        Me.edScontoPercentuale = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.edQtaPromo = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.grpValore = New Janus.Windows.EditControls.UIGroupBox()
        Me.edImportoPromoRichiesto = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.edImportoPromo = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.edImportoVendita = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.edPrzPromo = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.edPrzVendita = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.ccInizioValidita = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.ccFineValidita = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.UiTabPage2 = New Janus.Windows.UI.Tab.UITabPage()
        Me.grdNegozi = New Janus.Windows.GridEX.GridEX()
        Me.edID = New System.Windows.Forms.TextBox()
        Me.btnRimuoviArticolo = New Janus.Windows.EditControls.UIButton()
        Me.btnOK = New Janus.Windows.EditControls.UIButton()
        Me.btnAggiungiArticolo = New Janus.Windows.EditControls.UIButton()
        Me.edDescrizione = New System.Windows.Forms.TextBox()
        Me.edCodice = New System.Windows.Forms.TextBox()
        Me.gridRighe = New Janus.Windows.GridEX.GridEX()
        Me.ArticoliPromoDBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.PromoArticoli = New DorvoRio.PromoArticoli()
        Me.ArticoliPromoTBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.gbSelezionaPL = New Janus.Windows.EditControls.UIGroupBox()
        Me.chkAttive = New Janus.Windows.EditControls.UICheckBox()
        Me.gridPromo = New Janus.Windows.GridEX.GridEX()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.dlgSalvaFileBarcode = New System.Windows.Forms.SaveFileDialog()
        Me.cmdSalva = New Janus.Windows.UI.CommandBars.UICommand("cmdSalva")
        Me.cmdNuovo = New Janus.Windows.UI.CommandBars.UICommand("cmdNuovo")
        Me.cmdEsci = New Janus.Windows.UI.CommandBars.UICommand("cmdEsci")
        Me.cmdNuovo1 = New Janus.Windows.UI.CommandBars.UICommand("cmdNuovo")
        Me.Separator7 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.ArticoliPromoTTableAdapter = New DorvoRio.PromoArticoliTableAdapters.ArticoliPromoTTableAdapter()
        Me.ArticoliPromoDTableAdapter = New DorvoRio.PromoArticoliTableAdapters.ArticoliPromoDTableAdapter()
        Me.cmdCancella = New Janus.Windows.UI.CommandBars.UICommand("cmdCancella")
        Me.cmdCancella1 = New Janus.Windows.UI.CommandBars.UICommand("cmdCancella")
        IDNegozioLabel = New System.Windows.Forms.Label()
        FornitoreLabel = New System.Windows.Forms.Label()
        DataddtLabel = New System.Windows.Forms.Label()
        NumeroddtLabel = New System.Windows.Forms.Label()
        Label1 = New System.Windows.Forms.Label()
        Label2 = New System.Windows.Forms.Label()
        Label3 = New System.Windows.Forms.Label()
        Label4 = New System.Windows.Forms.Label()
        Label5 = New System.Windows.Forms.Label()
        Label6 = New System.Windows.Forms.Label()
        Label7 = New System.Windows.Forms.Label()
        Label8 = New System.Windows.Forms.Label()
        Label9 = New System.Windows.Forms.Label()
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
        CType(Me.gbDatiPL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDatiPL.SuspendLayout()
        CType(Me.UiTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiTab1.SuspendLayout()
        Me.UiTabPage1.SuspendLayout()
        CType(Me.grpSconto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSconto.SuspendLayout()
        CType(Me.grpValore, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpValore.SuspendLayout()
        Me.UiTabPage2.SuspendLayout()
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridRighe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArticoliPromoDBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PromoArticoli, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArticoliPromoTBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gbSelezionaPL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSelezionaPL.SuspendLayout()
        CType(Me.gridPromo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdViewManager
        '
        Me.cmdViewManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.cmdSalva, Me.cmdNuovo, Me.cmdCancella, Me.cmdEsci})
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.DefaultPanelSettings.ActiveCaptionMode = Janus.Windows.UI.Dock.ActiveCaptionMode.Never
        Me.UiPanelManager1.DefaultPanelSettings.AutoHideButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.CaptionDoubleClickAction = Janus.Windows.UI.Dock.CaptionDoubleClickAction.AutoHide
        Me.UiPanelManager1.DefaultPanelSettings.CaptionStyle = Janus.Windows.UI.Dock.PanelCaptionStyle.formCaption
        Me.UiPanelManager1.DefaultPanelSettings.CloseButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.layout
        Me.uiPanelProva.Id = New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelProva)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(1326, 600), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'TopRebar1
        '
        Me.TopRebar1.Size = New System.Drawing.Size(1332, 28)
        '
        'LeftRebar1
        '
        Me.LeftRebar1.Size = New System.Drawing.Size(0, 634)
        '
        'BottomRebar1
        '
        Me.BottomRebar1.Location = New System.Drawing.Point(0, 634)
        Me.BottomRebar1.Size = New System.Drawing.Size(1332, 0)
        '
        'RightRebar1
        '
        Me.RightRebar1.Location = New System.Drawing.Point(1332, 0)
        Me.RightRebar1.Size = New System.Drawing.Size(0, 634)
        '
        'cmdViewMain
        '
        Me.cmdViewMain.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.cmdNuovo1, Me.Separator7, Me.cmdCancella1})
        Me.cmdViewMain.Size = New System.Drawing.Size(1332, 28)
        '
        'uiPanelProva
        '
        Me.uiPanelProva.Location = New System.Drawing.Point(3, 31)
        Me.uiPanelProva.Size = New System.Drawing.Size(1326, 600)
        Me.uiPanelProva.Text = "promo articoli"
        '
        'uiPanelProvaContainer
        '
        Me.uiPanelProvaContainer.Controls.Add(Me.TableLayoutPanel1)
        Me.uiPanelProvaContainer.Size = New System.Drawing.Size(1324, 576)
        '
        'IDNegozioLabel
        '
        IDNegozioLabel.AutoSize = True
        IDNegozioLabel.BackColor = System.Drawing.Color.Transparent
        IDNegozioLabel.Location = New System.Drawing.Point(7, 23)
        IDNegozioLabel.Name = "IDNegozioLabel"
        IDNegozioLabel.Size = New System.Drawing.Size(43, 13)
        IDNegozioLabel.TabIndex = 15
        IDNegozioLabel.Text = "Codice:"
        '
        'FornitoreLabel
        '
        FornitoreLabel.AutoSize = True
        FornitoreLabel.BackColor = System.Drawing.Color.Transparent
        FornitoreLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        FornitoreLabel.Location = New System.Drawing.Point(8, 19)
        FornitoreLabel.Name = "FornitoreLabel"
        FornitoreLabel.Size = New System.Drawing.Size(79, 13)
        FornitoreLabel.TabIndex = 16
        FornitoreLabel.Text = "capi venduti:"
        '
        'DataddtLabel
        '
        DataddtLabel.AutoSize = True
        DataddtLabel.BackColor = System.Drawing.Color.Transparent
        DataddtLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataddtLabel.Location = New System.Drawing.Point(144, 44)
        DataddtLabel.Name = "DataddtLabel"
        DataddtLabel.Size = New System.Drawing.Size(74, 13)
        DataddtLabel.TabIndex = 17
        DataddtLabel.Text = "imp. promo:"
        '
        'NumeroddtLabel
        '
        NumeroddtLabel.AutoSize = True
        NumeroddtLabel.BackColor = System.Drawing.Color.Transparent
        NumeroddtLabel.Location = New System.Drawing.Point(11, 44)
        NumeroddtLabel.Name = "NumeroddtLabel"
        NumeroddtLabel.Size = New System.Drawing.Size(72, 13)
        NumeroddtLabel.TabIndex = 18
        NumeroddtLabel.Text = "prz in sconto:"
        '
        'Label1
        '
        Label1.AutoSize = True
        Label1.BackColor = System.Drawing.Color.Transparent
        Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label1.Location = New System.Drawing.Point(8, 59)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(87, 13)
        Label1.TabIndex = 26
        Label1.Text = "capi in sconto:"
        '
        'Label2
        '
        Label2.AutoSize = True
        Label2.BackColor = System.Drawing.Color.Transparent
        Label2.Location = New System.Drawing.Point(10, 20)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(57, 13)
        Label2.TabIndex = 32
        Label2.Text = "prz intero:"
        '
        'Label3
        '
        Label3.AutoSize = True
        Label3.BackColor = System.Drawing.Color.Transparent
        Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label3.Location = New System.Drawing.Point(143, 20)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(62, 13)
        Label3.TabIndex = 34
        Label3.Text = "imp. intero:"
        '
        'Label4
        '
        Label4.AutoSize = True
        Label4.BackColor = System.Drawing.Color.Transparent
        Label4.Location = New System.Drawing.Point(10, 65)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(61, 13)
        Label4.TabIndex = 44
        Label4.Text = "Descrizione"
        '
        'Label5
        '
        Label5.AutoSize = True
        Label5.BackColor = System.Drawing.Color.Transparent
        Label5.Location = New System.Drawing.Point(653, 51)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(19, 13)
        Label5.TabIndex = 46
        Label5.Text = "al:"
        '
        'Label6
        '
        Label6.AutoSize = True
        Label6.BackColor = System.Drawing.Color.Transparent
        Label6.Location = New System.Drawing.Point(616, 25)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(56, 13)
        Label6.TabIndex = 45
        Label6.Text = "Valida dal:"
        '
        'Label7
        '
        Label7.AutoSize = True
        Label7.BackColor = System.Drawing.Color.Transparent
        Label7.Location = New System.Drawing.Point(140, 25)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(19, 13)
        Label7.TabIndex = 51
        Label7.Text = "id:"
        Label7.Visible = False
        '
        'Label8
        '
        Label8.AutoSize = True
        Label8.BackColor = System.Drawing.Color.Transparent
        Label8.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Label8.Location = New System.Drawing.Point(305, 17)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(74, 13)
        Label8.TabIndex = 76
        Label8.Text = "imp. richiesto:"
        '
        'Label9
        '
        Label9.AutoSize = True
        Label9.BackColor = System.Drawing.Color.Transparent
        Label9.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Label9.Location = New System.Drawing.Point(80, 45)
        Label9.Name = "Label9"
        Label9.Size = New System.Drawing.Size(18, 13)
        Label9.TabIndex = 77
        Label9.Text = "%"
        '
        'gbDatiPL
        '
        Me.gbDatiPL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gbDatiPL.BackColor = System.Drawing.Color.Transparent
        Me.gbDatiPL.Controls.Add(Me.UiTab1)
        Me.gbDatiPL.Controls.Add(Me.edID)
        Me.gbDatiPL.Controls.Add(Label7)
        Me.gbDatiPL.Controls.Add(Me.btnRimuoviArticolo)
        Me.gbDatiPL.Controls.Add(Me.btnOK)
        Me.gbDatiPL.Controls.Add(Me.btnAggiungiArticolo)
        Me.gbDatiPL.Controls.Add(Label4)
        Me.gbDatiPL.Controls.Add(Me.edDescrizione)
        Me.gbDatiPL.Controls.Add(Me.edCodice)
        Me.gbDatiPL.Controls.Add(Me.gridRighe)
        Me.gbDatiPL.Controls.Add(IDNegozioLabel)
        Me.gbDatiPL.Location = New System.Drawing.Point(3, 225)
        Me.gbDatiPL.Name = "gbDatiPL"
        Me.gbDatiPL.Size = New System.Drawing.Size(1312, 330)
        Me.gbDatiPL.TabIndex = 24
        Me.gbDatiPL.Text = "Dati Promozione"
        '
        'UiTab1
        '
        Me.UiTab1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UiTab1.FlatBorderColor = System.Drawing.Color.Transparent
        Me.UiTab1.Location = New System.Drawing.Point(220, 10)
        Me.UiTab1.Name = "UiTab1"
        Me.UiTab1.Size = New System.Drawing.Size(1085, 140)
        Me.UiTab1.TabIndex = 82
        Me.UiTab1.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.UiTabPage1, Me.UiTabPage2})
        Me.UiTab1.TabStripAlignment = Janus.Windows.UI.Tab.TabStripAlignment.Left
        '
        'UiTabPage1
        '
        Me.UiTabPage1.Controls.Add(Me.edQtaVendita)
        Me.UiTabPage1.Controls.Add(Me.optPercentuale)
        Me.UiTabPage1.Controls.Add(FornitoreLabel)
        Me.UiTabPage1.Controls.Add(Me.optValore)
        Me.UiTabPage1.Controls.Add(Label1)
        Me.UiTabPage1.Controls.Add(Me.grpSconto)
        Me.UiTabPage1.Controls.Add(Me.edQtaPromo)
        Me.UiTabPage1.Controls.Add(Me.grpValore)
        Me.UiTabPage1.Controls.Add(Label6)
        Me.UiTabPage1.Controls.Add(Label5)
        Me.UiTabPage1.Controls.Add(Me.ccInizioValidita)
        Me.UiTabPage1.Controls.Add(Me.ccFineValidita)
        Me.UiTabPage1.Location = New System.Drawing.Point(22, 1)
        Me.UiTabPage1.Name = "UiTabPage1"
        Me.UiTabPage1.Size = New System.Drawing.Size(1060, 136)
        Me.UiTabPage1.TabStop = True
        Me.UiTabPage1.Text = "Regola"
        '
        'edQtaVendita
        '
        Me.edQtaVendita.BackColor = System.Drawing.Color.Yellow
        Me.edQtaVendita.DecimalDigits = 0
        Me.edQtaVendita.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edQtaVendita.Location = New System.Drawing.Point(8, 34)
        Me.edQtaVendita.MaxLength = 3
        Me.edQtaVendita.Name = "edQtaVendita"
        Me.edQtaVendita.Size = New System.Drawing.Size(80, 21)
        Me.edQtaVendita.TabIndex = 37
        Me.edQtaVendita.Text = "0"
        Me.edQtaVendita.Value = CType(0, Byte)
        Me.edQtaVendita.ValueType = Janus.Windows.GridEX.NumericEditValueType.Byte
        '
        'optPercentuale
        '
        Me.optPercentuale.Location = New System.Drawing.Point(508, 4)
        Me.optPercentuale.Name = "optPercentuale"
        Me.optPercentuale.Size = New System.Drawing.Size(70, 15)
        Me.optPercentuale.TabIndex = 80
        Me.optPercentuale.Text = "Sconto"
        '
        'optValore
        '
        Me.optValore.Checked = True
        Me.optValore.Location = New System.Drawing.Point(108, 4)
        Me.optValore.Name = "optValore"
        Me.optValore.Size = New System.Drawing.Size(115, 15)
        Me.optValore.TabIndex = 79
        Me.optValore.TabStop = True
        Me.optValore.Text = "Valore"
        '
        'grpSconto
        '
        Me.grpSconto.Controls.Add(Label9)
        Me.grpSconto.Controls.Add(Me.edScontoPercentuale)
        Me.grpSconto.Enabled = False
        Me.grpSconto.Location = New System.Drawing.Point(503, 24)
        Me.grpSconto.Name = "grpSconto"
        Me.grpSconto.Size = New System.Drawing.Size(110, 70)
        Me.grpSconto.TabIndex = 78
        Me.grpSconto.Text = "In Percentuale"
        '
        'edScontoPercentuale
        '
        Me.edScontoPercentuale.BackColor = System.Drawing.Color.Yellow
        Me.edScontoPercentuale.DecimalDigits = 0
        Me.edScontoPercentuale.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.edScontoPercentuale.Location = New System.Drawing.Point(15, 40)
        Me.edScontoPercentuale.MaxLength = 10
        Me.edScontoPercentuale.Name = "edScontoPercentuale"
        Me.edScontoPercentuale.Size = New System.Drawing.Size(60, 21)
        Me.edScontoPercentuale.TabIndex = 76
        Me.edScontoPercentuale.Text = "0"
        Me.edScontoPercentuale.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'edQtaPromo
        '
        Me.edQtaPromo.BackColor = System.Drawing.Color.Yellow
        Me.edQtaPromo.DecimalDigits = 0
        Me.edQtaPromo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edQtaPromo.Location = New System.Drawing.Point(8, 74)
        Me.edQtaPromo.MaxLength = 3
        Me.edQtaPromo.Name = "edQtaPromo"
        Me.edQtaPromo.ReadOnly = True
        Me.edQtaPromo.Size = New System.Drawing.Size(80, 21)
        Me.edQtaPromo.TabIndex = 38
        Me.edQtaPromo.Text = "0"
        Me.edQtaPromo.Value = CType(0, Byte)
        Me.edQtaPromo.ValueType = Janus.Windows.GridEX.NumericEditValueType.Byte
        '
        'grpValore
        '
        Me.grpValore.Controls.Add(Label8)
        Me.grpValore.Controls.Add(Me.edImportoPromoRichiesto)
        Me.grpValore.Controls.Add(Me.edImportoPromo)
        Me.grpValore.Controls.Add(Me.edImportoVendita)
        Me.grpValore.Controls.Add(Me.edPrzPromo)
        Me.grpValore.Controls.Add(Me.edPrzVendita)
        Me.grpValore.Controls.Add(Label3)
        Me.grpValore.Controls.Add(Label2)
        Me.grpValore.Controls.Add(DataddtLabel)
        Me.grpValore.Controls.Add(NumeroddtLabel)
        Me.grpValore.Location = New System.Drawing.Point(103, 24)
        Me.grpValore.Name = "grpValore"
        Me.grpValore.Size = New System.Drawing.Size(390, 70)
        Me.grpValore.TabIndex = 77
        Me.grpValore.Text = "Impostazioni a Valore"
        '
        'edImportoPromoRichiesto
        '
        Me.edImportoPromoRichiesto.BackColor = System.Drawing.Color.Yellow
        Me.edImportoPromoRichiesto.DecimalDigits = 2
        Me.edImportoPromoRichiesto.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.edImportoPromoRichiesto.FormatMask = Janus.Windows.GridEX.NumericEditFormatMask.Currency
        Me.edImportoPromoRichiesto.Location = New System.Drawing.Point(305, 40)
        Me.edImportoPromoRichiesto.MaxLength = 10
        Me.edImportoPromoRichiesto.Name = "edImportoPromoRichiesto"
        Me.edImportoPromoRichiesto.Size = New System.Drawing.Size(75, 21)
        Me.edImportoPromoRichiesto.TabIndex = 75
        Me.edImportoPromoRichiesto.Text = "€ 0,00"
        Me.edImportoPromoRichiesto.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'edImportoPromo
        '
        Me.edImportoPromo.DecimalDigits = 2
        Me.edImportoPromo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edImportoPromo.FormatMask = Janus.Windows.GridEX.NumericEditFormatMask.Currency
        Me.edImportoPromo.Location = New System.Drawing.Point(218, 40)
        Me.edImportoPromo.MaxLength = 10
        Me.edImportoPromo.Name = "edImportoPromo"
        Me.edImportoPromo.ReadOnly = True
        Me.edImportoPromo.Size = New System.Drawing.Size(75, 21)
        Me.edImportoPromo.TabIndex = 42
        Me.edImportoPromo.TabStop = False
        Me.edImportoPromo.Text = "€ 0,00"
        Me.edImportoPromo.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'edImportoVendita
        '
        Me.edImportoVendita.DecimalDigits = 2
        Me.edImportoVendita.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edImportoVendita.FormatMask = Janus.Windows.GridEX.NumericEditFormatMask.Currency
        Me.edImportoVendita.Location = New System.Drawing.Point(218, 16)
        Me.edImportoVendita.MaxLength = 10
        Me.edImportoVendita.Name = "edImportoVendita"
        Me.edImportoVendita.ReadOnly = True
        Me.edImportoVendita.Size = New System.Drawing.Size(75, 21)
        Me.edImportoVendita.TabIndex = 41
        Me.edImportoVendita.Text = "€ 0,00"
        Me.edImportoVendita.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'edPrzPromo
        '
        Me.edPrzPromo.DecimalDigits = 2
        Me.edPrzPromo.FormatMask = Janus.Windows.GridEX.NumericEditFormatMask.Currency
        Me.edPrzPromo.Location = New System.Drawing.Point(83, 40)
        Me.edPrzPromo.MaxLength = 10
        Me.edPrzPromo.Name = "edPrzPromo"
        Me.edPrzPromo.ReadOnly = True
        Me.edPrzPromo.Size = New System.Drawing.Size(55, 21)
        Me.edPrzPromo.TabIndex = 40
        Me.edPrzPromo.Text = "€ 0,00"
        Me.edPrzPromo.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'edPrzVendita
        '
        Me.edPrzVendita.DecimalDigits = 2
        Me.edPrzVendita.FormatMask = Janus.Windows.GridEX.NumericEditFormatMask.Currency
        Me.edPrzVendita.Location = New System.Drawing.Point(83, 16)
        Me.edPrzVendita.MaxLength = 10
        Me.edPrzVendita.Name = "edPrzVendita"
        Me.edPrzVendita.Size = New System.Drawing.Size(55, 21)
        Me.edPrzVendita.TabIndex = 39
        Me.edPrzVendita.Text = "€ 0,00"
        Me.edPrzVendita.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'ccInizioValidita
        '
        Me.ccInizioValidita.DropDownCalendar.Name = ""
        Me.ccInizioValidita.Location = New System.Drawing.Point(678, 24)
        Me.ccInizioValidita.Name = "ccInizioValidita"
        Me.ccInizioValidita.Size = New System.Drawing.Size(89, 21)
        Me.ccInizioValidita.TabIndex = 47
        Me.ccInizioValidita.Value = New Date(2016, 9, 14, 0, 0, 0, 0)
        '
        'ccFineValidita
        '
        Me.ccFineValidita.DropDownCalendar.Name = ""
        Me.ccFineValidita.Location = New System.Drawing.Point(678, 47)
        Me.ccFineValidita.Name = "ccFineValidita"
        Me.ccFineValidita.Size = New System.Drawing.Size(89, 21)
        Me.ccFineValidita.TabIndex = 48
        Me.ccFineValidita.Value = New Date(2016, 9, 14, 0, 0, 0, 0)
        '
        'UiTabPage2
        '
        Me.UiTabPage2.Controls.Add(Me.grdNegozi)
        Me.UiTabPage2.Location = New System.Drawing.Point(22, 1)
        Me.UiTabPage2.Name = "UiTabPage2"
        Me.UiTabPage2.Size = New System.Drawing.Size(1060, 111)
        Me.UiTabPage2.TabStop = True
        Me.UiTabPage2.Text = "Negozi"
        '
        'grdNegozi
        '
        Me.grdNegozi.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Tras" & _
    "cina qui la testata di una colonna per raggruppare per la colonna</GroupByBoxInfo" & _
    "></LocalizableData>"
        Me.grdNegozi.ColumnAutoResize = True
        grdNegozi_DesignTimeLayout.LayoutString = resources.GetString("grdNegozi_DesignTimeLayout.LayoutString")
        Me.grdNegozi.DesignTimeLayout = grdNegozi_DesignTimeLayout
        Me.grdNegozi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdNegozi.DynamicFiltering = True
        Me.grdNegozi.EmptyRows = True
        Me.grdNegozi.GroupByBoxVisible = False
        Me.grdNegozi.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdNegozi.Location = New System.Drawing.Point(0, 0)
        Me.grdNegozi.Name = "grdNegozi"
        Me.grdNegozi.Size = New System.Drawing.Size(1060, 111)
        Me.grdNegozi.TabIndex = 81
        Me.grdNegozi.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'edID
        '
        Me.edID.BackColor = System.Drawing.SystemColors.Window
        Me.edID.Location = New System.Drawing.Point(140, 40)
        Me.edID.Name = "edID"
        Me.edID.Size = New System.Drawing.Size(74, 21)
        Me.edID.TabIndex = 52
        '
        'btnRimuoviArticolo
        '
        Me.btnRimuoviArticolo.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnRimuoviArticolo.Image = My.Resources.Resources.forfe_24
        Me.btnRimuoviArticolo.Location = New System.Drawing.Point(1130, 205)
        Me.btnRimuoviArticolo.Name = "btnRimuoviArticolo"
        Me.btnRimuoviArticolo.Size = New System.Drawing.Size(145, 36)
        Me.btnRimuoviArticolo.TabIndex = 50
        Me.btnRimuoviArticolo.Text = "Rimuovi righe articolo"
        Me.btnRimuoviArticolo.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(1130, 288)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(145, 36)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "Salva - F10"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnAggiungiArticolo
        '
        Me.btnAggiungiArticolo.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnAggiungiArticolo.Image = My.Resources.Resources.Articoli_32
        Me.btnAggiungiArticolo.Location = New System.Drawing.Point(1130, 163)
        Me.btnAggiungiArticolo.Name = "btnAggiungiArticolo"
        Me.btnAggiungiArticolo.Size = New System.Drawing.Size(145, 36)
        Me.btnAggiungiArticolo.TabIndex = 49
        Me.btnAggiungiArticolo.Text = "Inserisci nuovo articolo"
        Me.btnAggiungiArticolo.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'edDescrizione
        '
        Me.edDescrizione.BackColor = System.Drawing.SystemColors.Window
        Me.edDescrizione.Location = New System.Drawing.Point(10, 80)
        Me.edDescrizione.Name = "edDescrizione"
        Me.edDescrizione.Size = New System.Drawing.Size(203, 21)
        Me.edDescrizione.TabIndex = 43
        '
        'edCodice
        '
        Me.edCodice.BackColor = System.Drawing.SystemColors.Window
        Me.edCodice.Location = New System.Drawing.Point(10, 40)
        Me.edCodice.Name = "edCodice"
        Me.edCodice.Size = New System.Drawing.Size(100, 21)
        Me.edCodice.TabIndex = 28
        '
        'gridRighe
        '
        Me.gridRighe.AcceptsEscape = False
        Me.gridRighe.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gridRighe.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gridRighe.AutoEdit = True
        Me.gridRighe.DataSource = Me.ArticoliPromoDBindingSource
        gridRighe_DesignTimeLayout.LayoutString = resources.GetString("gridRighe_DesignTimeLayout.LayoutString")
        Me.gridRighe.DesignTimeLayout = gridRighe_DesignTimeLayout
        Me.gridRighe.DynamicFiltering = True
        Me.gridRighe.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridRighe.FilterRowButtonStyle = Janus.Windows.GridEX.FilterRowButtonStyle.ConditionOperatorDropDown
        Me.gridRighe.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.gridRighe.GroupByBoxVisible = False
        Me.gridRighe.HeaderFormatStyle.FontSize = 8.0!
        Me.gridRighe.HeaderFormatStyle.TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
        Me.gridRighe.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.gridRighe.Location = New System.Drawing.Point(11, 160)
        Me.gridRighe.Name = "gridRighe"
        Me.gridRighe.NewRowPosition = Janus.Windows.GridEX.NewRowPosition.BottomRow
        Me.gridRighe.RowHeaderContent = Janus.Windows.GridEX.RowHeaderContent.RowIndex
        Me.gridRighe.RowHeaders = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gridRighe.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection
        Me.gridRighe.Size = New System.Drawing.Size(1113, 164)
        Me.gridRighe.TabIndex = 27
        Me.gridRighe.TotalRowPosition = Janus.Windows.GridEX.TotalRowPosition.BottomFixed
        '
        'ArticoliPromoDBindingSource
        '
        Me.ArticoliPromoDBindingSource.DataMember = "ArticoliPromoD"
        Me.ArticoliPromoDBindingSource.DataSource = Me.PromoArticoli
        '
        'PromoArticoli
        '
        Me.PromoArticoli.DataSetName = "PromoArticoli"
        Me.PromoArticoli.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ArticoliPromoTBindingSource
        '
        Me.ArticoliPromoTBindingSource.DataMember = "ArticoliPromoT"
        Me.ArticoliPromoTBindingSource.DataSource = Me.PromoArticoli
        '
        'gbSelezionaPL
        '
        Me.gbSelezionaPL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gbSelezionaPL.BackColor = System.Drawing.Color.Transparent
        Me.gbSelezionaPL.Controls.Add(Me.chkAttive)
        Me.gbSelezionaPL.Controls.Add(Me.gridPromo)
        Me.gbSelezionaPL.Location = New System.Drawing.Point(3, 3)
        Me.gbSelezionaPL.Name = "gbSelezionaPL"
        Me.gbSelezionaPL.Size = New System.Drawing.Size(1312, 216)
        Me.gbSelezionaPL.TabIndex = 25
        Me.gbSelezionaPL.Text = "Promozioni salvate"
        '
        'chkAttive
        '
        Me.chkAttive.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkAttive.Checked = True
        Me.chkAttive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAttive.Location = New System.Drawing.Point(15, 199)
        Me.chkAttive.Name = "chkAttive"
        Me.chkAttive.Size = New System.Drawing.Size(118, 14)
        Me.chkAttive.TabIndex = 2
        Me.chkAttive.Text = "Attive"
        '
        'gridPromo
        '
        Me.gridPromo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gridPromo.BuiltInTextsData = resources.GetString("gridPromo.BuiltInTextsData")
        Me.gridPromo.ColumnAutoResize = True
        Me.gridPromo.DataSource = Me.ArticoliPromoTBindingSource
        gridPromo_DesignTimeLayout.LayoutString = resources.GetString("gridPromo_DesignTimeLayout.LayoutString")
        Me.gridPromo.DesignTimeLayout = gridPromo_DesignTimeLayout
        Me.gridPromo.EmptyRows = True
        Me.gridPromo.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridPromo.FilterRowButtonStyle = Janus.Windows.GridEX.FilterRowButtonStyle.ConditionOperatorDropDown
        Me.gridPromo.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.gridPromo.GroupByBoxVisible = False
        Me.gridPromo.HeaderFormatStyle.FontSize = 8.0!
        Me.gridPromo.HeaderFormatStyle.TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
        Me.gridPromo.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.gridPromo.Location = New System.Drawing.Point(9, 17)
        Me.gridPromo.Name = "gridPromo"
        Me.gridPromo.Size = New System.Drawing.Size(1291, 176)
        Me.gridPromo.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.gbSelezionaPL, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.gbDatiPL, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 39.82036!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 60.17964!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1318, 558)
        Me.TableLayoutPanel1.TabIndex = 28
        '
        'dlgSalvaFileBarcode
        '
        Me.dlgSalvaFileBarcode.DefaultExt = "txt"
        Me.dlgSalvaFileBarcode.FileName = "Barcode"
        Me.dlgSalvaFileBarcode.Filter = "File di testo|*.txt"
        Me.dlgSalvaFileBarcode.RestoreDirectory = True
        Me.dlgSalvaFileBarcode.Title = "Salva il documento di stampa barcode"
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
        'cmdEsci
        '
        Me.cmdEsci.Key = "cmdEsci"
        Me.cmdEsci.Name = "cmdEsci"
        Me.cmdEsci.Shortcut = System.Windows.Forms.Shortcut.F4
        Me.cmdEsci.Text = "Esci - F4"
        '
        'cmdNuovo1
        '
        Me.cmdNuovo1.Key = "cmdNuovo"
        Me.cmdNuovo1.Name = "cmdNuovo1"
        '
        'Separator7
        '
        Me.Separator7.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator7.Key = "Separator"
        Me.Separator7.Name = "Separator7"
        '
        'ArticoliPromoTTableAdapter
        '
        Me.ArticoliPromoTTableAdapter.ClearBeforeFill = True
        '
        'ArticoliPromoDTableAdapter
        '
        Me.ArticoliPromoDTableAdapter.ClearBeforeFill = True
        '
        'cmdCancella
        '
        Me.cmdCancella.Key = "cmdCancella"
        Me.cmdCancella.Name = "cmdCancella"
        Me.cmdCancella.Shortcut = System.Windows.Forms.Shortcut.F2
        Me.cmdCancella.Text = "Cancella - F2"
        '
        'cmdCancella1
        '
        Me.cmdCancella1.Key = "cmdCancella"
        Me.cmdCancella1.Name = "cmdCancella1"
        '
        'viewArticoliPromo
        '
        Me.Name = "viewArticoliPromo"
        Me.Size = New System.Drawing.Size(1332, 634)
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
        CType(Me.gbDatiPL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDatiPL.ResumeLayout(False)
        Me.gbDatiPL.PerformLayout()
        CType(Me.UiTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiTab1.ResumeLayout(False)
        Me.UiTabPage1.ResumeLayout(False)
        Me.UiTabPage1.PerformLayout()
        CType(Me.grpSconto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSconto.ResumeLayout(False)
        Me.grpSconto.PerformLayout()
        CType(Me.grpValore, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpValore.ResumeLayout(False)
        Me.grpValore.PerformLayout()
        Me.UiTabPage2.ResumeLayout(False)
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridRighe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArticoliPromoDBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PromoArticoli, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArticoliPromoTBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gbSelezionaPL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSelezionaPL.ResumeLayout(False)
        CType(Me.gridPromo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdSalva As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdNuovo As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdEsci As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdNuovo1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ArticoliPromoTBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents gbDatiPL As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents gbSelezionaPL As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents gridPromo As Janus.Windows.GridEX.GridEX
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents dlgSalvaFileBarcode As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Separator7 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents PromoArticoli As DorvoRio.PromoArticoli
    Friend WithEvents ArticoliPromoTTableAdapter As DorvoRio.PromoArticoliTableAdapters.ArticoliPromoTTableAdapter
    Friend WithEvents chkAttive As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents gridRighe As Janus.Windows.GridEX.GridEX
    Friend WithEvents edCodice As System.Windows.Forms.TextBox
    Friend WithEvents edQtaVendita As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edPrzPromo As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edPrzVendita As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edQtaPromo As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edImportoPromo As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edImportoVendita As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edDescrizione As System.Windows.Forms.TextBox
    Friend WithEvents ccFineValidita As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ccInizioValidita As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents btnRimuoviArticolo As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnAggiungiArticolo As Janus.Windows.EditControls.UIButton
    Friend WithEvents edID As System.Windows.Forms.TextBox
    Friend WithEvents ArticoliPromoDBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ArticoliPromoDTableAdapter As DorvoRio.PromoArticoliTableAdapters.ArticoliPromoDTableAdapter
    Friend WithEvents cmdCancella As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdCancella1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents edImportoPromoRichiesto As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents grpSconto As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents edScontoPercentuale As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents grpValore As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents optPercentuale As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optValore As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents UiTab1 As Janus.Windows.UI.Tab.UITab
    Friend WithEvents grdNegozi As Janus.Windows.GridEX.GridEX
    Friend WithEvents UiTabPage1 As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents UiTabPage2 As Janus.Windows.UI.Tab.UITabPage
End Class
