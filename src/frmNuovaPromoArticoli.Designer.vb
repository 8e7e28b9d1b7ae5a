<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNuovaPromoArticoli
    Inherits System.Windows.Forms.Form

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
    'Non modificarla utilizzando l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Label4 As System.Windows.Forms.Label
        Dim Label1 As System.Windows.Forms.Label
        Dim IDNegozioLabel As System.Windows.Forms.Label
        Dim FornitoreLabel As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim DataddtLabel As System.Windows.Forms.Label
        Dim NumeroddtLabel As System.Windows.Forms.Label
        Dim Label5 As System.Windows.Forms.Label
        Dim Label6 As System.Windows.Forms.Label
        Dim Label7 As System.Windows.Forms.Label
        Dim Label8 As System.Windows.Forms.Label
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiPanelNuovo = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanelNuovoSCContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton()
        Me.gbNuovaPromo = New Janus.Windows.EditControls.UIGroupBox()
        Me.grpSconto = New Janus.Windows.EditControls.UIGroupBox()
        Me.edScontoPercentuale = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.grpVAlore = New Janus.Windows.EditControls.UIGroupBox()
        Me.edImportoPromoRichiesto = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.edImportoPromo = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.edImportoVendita = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.edPrzPromo = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.edPrzVendita = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.otpPercentuale = New Janus.Windows.EditControls.UIRadioButton()
        Me.edQtaVendita = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.optValore = New Janus.Windows.EditControls.UIRadioButton()
        Me.ccFineValidita = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.edQtaPromo = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.ccInizioValidita = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.edDescrizione = New System.Windows.Forms.TextBox()
        Me.edCodice = New System.Windows.Forms.TextBox()
        Me.btnOK = New Janus.Windows.EditControls.UIButton()
        Label4 = New System.Windows.Forms.Label()
        Label1 = New System.Windows.Forms.Label()
        IDNegozioLabel = New System.Windows.Forms.Label()
        FornitoreLabel = New System.Windows.Forms.Label()
        Label3 = New System.Windows.Forms.Label()
        Label2 = New System.Windows.Forms.Label()
        DataddtLabel = New System.Windows.Forms.Label()
        NumeroddtLabel = New System.Windows.Forms.Label()
        Label5 = New System.Windows.Forms.Label()
        Label6 = New System.Windows.Forms.Label()
        Label7 = New System.Windows.Forms.Label()
        Label8 = New System.Windows.Forms.Label()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanelNuovo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanelNuovo.SuspendLayout()
        Me.uiPanelNuovoSCContainer.SuspendLayout()
        CType(Me.gbNuovaPromo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbNuovaPromo.SuspendLayout()
        CType(Me.grpSconto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSconto.SuspendLayout()
        CType(Me.grpVAlore, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpVAlore.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label4
        '
        Label4.AutoSize = True
        Label4.BackColor = System.Drawing.Color.Transparent
        Label4.Location = New System.Drawing.Point(10, 53)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(73, 16)
        Label4.TabIndex = 58
        Label4.Text = "Descrizione"
        '
        'Label1
        '
        Label1.AutoSize = True
        Label1.BackColor = System.Drawing.Color.Transparent
        Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label1.Location = New System.Drawing.Point(2, 147)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(91, 16)
        Label1.TabIndex = 55
        Label1.Text = "capi in sconto:"
        '
        'IDNegozioLabel
        '
        IDNegozioLabel.AutoSize = True
        IDNegozioLabel.BackColor = System.Drawing.Color.Transparent
        IDNegozioLabel.Location = New System.Drawing.Point(10, 28)
        IDNegozioLabel.Name = "IDNegozioLabel"
        IDNegozioLabel.Size = New System.Drawing.Size(51, 16)
        IDNegozioLabel.TabIndex = 53
        IDNegozioLabel.Text = "Codice:"
        '
        'FornitoreLabel
        '
        FornitoreLabel.AutoSize = True
        FornitoreLabel.BackColor = System.Drawing.Color.Transparent
        FornitoreLabel.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        FornitoreLabel.Location = New System.Drawing.Point(2, 123)
        FornitoreLabel.Name = "FornitoreLabel"
        FornitoreLabel.Size = New System.Drawing.Size(81, 16)
        FornitoreLabel.TabIndex = 54
        FornitoreLabel.Text = "capi venduti:"
        '
        'Label3
        '
        Label3.AutoSize = True
        Label3.BackColor = System.Drawing.Color.Transparent
        Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label3.Location = New System.Drawing.Point(180, 19)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(75, 16)
        Label3.TabIndex = 62
        Label3.Text = "imp. intero:"
        '
        'Label2
        '
        Label2.AutoSize = True
        Label2.BackColor = System.Drawing.Color.Transparent
        Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label2.Location = New System.Drawing.Point(10, 20)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(68, 16)
        Label2.TabIndex = 61
        Label2.Text = "prz intero:"
        '
        'DataddtLabel
        '
        DataddtLabel.AutoSize = True
        DataddtLabel.BackColor = System.Drawing.Color.Transparent
        DataddtLabel.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataddtLabel.Location = New System.Drawing.Point(180, 43)
        DataddtLabel.Name = "DataddtLabel"
        DataddtLabel.Size = New System.Drawing.Size(79, 16)
        DataddtLabel.TabIndex = 59
        DataddtLabel.Text = "imp. promo:"
        '
        'NumeroddtLabel
        '
        NumeroddtLabel.AutoSize = True
        NumeroddtLabel.BackColor = System.Drawing.Color.Transparent
        NumeroddtLabel.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NumeroddtLabel.Location = New System.Drawing.Point(10, 44)
        NumeroddtLabel.Name = "NumeroddtLabel"
        NumeroddtLabel.Size = New System.Drawing.Size(86, 16)
        NumeroddtLabel.TabIndex = 60
        NumeroddtLabel.Text = "prz in sconto:"
        '
        'Label5
        '
        Label5.AutoSize = True
        Label5.BackColor = System.Drawing.Color.Transparent
        Label5.Location = New System.Drawing.Point(591, 53)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(23, 16)
        Label5.TabIndex = 70
        Label5.Text = "al:"
        '
        'Label6
        '
        Label6.AutoSize = True
        Label6.BackColor = System.Drawing.Color.Transparent
        Label6.Location = New System.Drawing.Point(545, 27)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(69, 16)
        Label6.TabIndex = 69
        Label6.Text = "Valida dal:"
        '
        'Label7
        '
        Label7.AutoSize = True
        Label7.BackColor = System.Drawing.Color.Transparent
        Label7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label7.Location = New System.Drawing.Point(350, 20)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(90, 16)
        Label7.TabIndex = 74
        Label7.Text = "imp. richiesto:"
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.AllowPanelDrag = False
        Me.UiPanelManager1.AllowPanelDrop = False
        Me.UiPanelManager1.AllowPanelResize = False
        Me.UiPanelManager1.ContainerControl = Me
        Me.uiPanelNuovo.Id = New System.Guid("8a2f968f-8b25-4afa-8eb4-6bcf773e912d")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelNuovo)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("8a2f968f-8b25-4afa-8eb4-6bcf773e912d"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(751, 254), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("8a2f968f-8b25-4afa-8eb4-6bcf773e912d"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiPanelNuovo
        '
        Me.uiPanelNuovo.AllowPanelDrag = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanelNuovo.AllowPanelDrop = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanelNuovo.AutoHideButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanelNuovo.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[False]
        Me.uiPanelNuovo.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanelNuovo.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanelNuovo.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.ControlContainer
        Me.uiPanelNuovo.InnerContainer = Me.uiPanelNuovoSCContainer
        Me.uiPanelNuovo.Location = New System.Drawing.Point(3, 3)
        Me.uiPanelNuovo.Name = "uiPanelNuovo"
        Me.uiPanelNuovo.Size = New System.Drawing.Size(751, 254)
        Me.uiPanelNuovo.TabIndex = 4
        Me.uiPanelNuovo.Text = "NUOVO SCONTRINO"
        '
        'uiPanelNuovoSCContainer
        '
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.btnAnnulla)
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.gbNuovaPromo)
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.btnOK)
        Me.uiPanelNuovoSCContainer.Location = New System.Drawing.Point(1, 1)
        Me.uiPanelNuovoSCContainer.Name = "uiPanelNuovoSCContainer"
        Me.uiPanelNuovoSCContainer.Size = New System.Drawing.Size(749, 252)
        Me.uiPanelNuovoSCContainer.TabIndex = 0
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = Global.DorvoRio.My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(647, 221)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.btnAnnulla.TabIndex = 5
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'gbNuovaPromo
        '
        Me.gbNuovaPromo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbNuovaPromo.BackColor = System.Drawing.Color.Transparent
        Me.gbNuovaPromo.Controls.Add(Me.grpSconto)
        Me.gbNuovaPromo.Controls.Add(Me.grpVAlore)
        Me.gbNuovaPromo.Controls.Add(Me.otpPercentuale)
        Me.gbNuovaPromo.Controls.Add(Me.edQtaVendita)
        Me.gbNuovaPromo.Controls.Add(Me.optValore)
        Me.gbNuovaPromo.Controls.Add(FornitoreLabel)
        Me.gbNuovaPromo.Controls.Add(Label1)
        Me.gbNuovaPromo.Controls.Add(Me.ccFineValidita)
        Me.gbNuovaPromo.Controls.Add(Me.edQtaPromo)
        Me.gbNuovaPromo.Controls.Add(Me.ccInizioValidita)
        Me.gbNuovaPromo.Controls.Add(Label5)
        Me.gbNuovaPromo.Controls.Add(Label6)
        Me.gbNuovaPromo.Controls.Add(Label4)
        Me.gbNuovaPromo.Controls.Add(Me.edDescrizione)
        Me.gbNuovaPromo.Controls.Add(Me.edCodice)
        Me.gbNuovaPromo.Controls.Add(IDNegozioLabel)
        Me.gbNuovaPromo.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbNuovaPromo.Location = New System.Drawing.Point(8, 17)
        Me.gbNuovaPromo.Name = "gbNuovaPromo"
        Me.gbNuovaPromo.Size = New System.Drawing.Size(733, 186)
        Me.gbNuovaPromo.TabIndex = 4
        Me.gbNuovaPromo.Text = "Dati nuova promozione"
        '
        'grpSconto
        '
        Me.grpSconto.Controls.Add(Label8)
        Me.grpSconto.Controls.Add(Me.edScontoPercentuale)
        Me.grpSconto.Location = New System.Drawing.Point(610, 100)
        Me.grpSconto.Name = "grpSconto"
        Me.grpSconto.Size = New System.Drawing.Size(115, 75)
        Me.grpSconto.TabIndex = 84
        Me.grpSconto.Text = "Percentuale"
        '
        'edScontoPercentuale
        '
        Me.edScontoPercentuale.BackColor = System.Drawing.Color.Yellow
        Me.edScontoPercentuale.DecimalDigits = 0
        Me.edScontoPercentuale.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.edScontoPercentuale.Location = New System.Drawing.Point(10, 45)
        Me.edScontoPercentuale.MaxLength = 10
        Me.edScontoPercentuale.Name = "edScontoPercentuale"
        Me.edScontoPercentuale.Size = New System.Drawing.Size(55, 21)
        Me.edScontoPercentuale.TabIndex = 77
        Me.edScontoPercentuale.Text = "0"
        Me.edScontoPercentuale.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'grpVAlore
        '
        Me.grpVAlore.Controls.Add(Label7)
        Me.grpVAlore.Controls.Add(Me.edImportoPromoRichiesto)
        Me.grpVAlore.Controls.Add(Me.edImportoPromo)
        Me.grpVAlore.Controls.Add(Me.edImportoVendita)
        Me.grpVAlore.Controls.Add(Me.edPrzPromo)
        Me.grpVAlore.Controls.Add(Me.edPrzVendita)
        Me.grpVAlore.Controls.Add(Label3)
        Me.grpVAlore.Controls.Add(Label2)
        Me.grpVAlore.Controls.Add(DataddtLabel)
        Me.grpVAlore.Controls.Add(NumeroddtLabel)
        Me.grpVAlore.Location = New System.Drawing.Point(150, 105)
        Me.grpVAlore.Name = "grpVAlore"
        Me.grpVAlore.Size = New System.Drawing.Size(445, 75)
        Me.grpVAlore.TabIndex = 83
        Me.grpVAlore.Text = "Valore"
        '
        'edImportoPromoRichiesto
        '
        Me.edImportoPromoRichiesto.BackColor = System.Drawing.Color.Yellow
        Me.edImportoPromoRichiesto.DecimalDigits = 2
        Me.edImportoPromoRichiesto.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edImportoPromoRichiesto.FormatMask = Janus.Windows.GridEX.NumericEditFormatMask.Currency
        Me.edImportoPromoRichiesto.Location = New System.Drawing.Point(350, 40)
        Me.edImportoPromoRichiesto.MaxLength = 10
        Me.edImportoPromoRichiesto.Name = "edImportoPromoRichiesto"
        Me.edImportoPromoRichiesto.Size = New System.Drawing.Size(75, 23)
        Me.edImportoPromoRichiesto.TabIndex = 73
        Me.edImportoPromoRichiesto.Text = "€ 0,00"
        Me.edImportoPromoRichiesto.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'edImportoPromo
        '
        Me.edImportoPromo.DecimalDigits = 2
        Me.edImportoPromo.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edImportoPromo.FormatMask = Janus.Windows.GridEX.NumericEditFormatMask.Currency
        Me.edImportoPromo.Location = New System.Drawing.Point(265, 40)
        Me.edImportoPromo.MaxLength = 10
        Me.edImportoPromo.Name = "edImportoPromo"
        Me.edImportoPromo.ReadOnly = True
        Me.edImportoPromo.Size = New System.Drawing.Size(75, 23)
        Me.edImportoPromo.TabIndex = 68
        Me.edImportoPromo.TabStop = False
        Me.edImportoPromo.Text = "€ 0,00"
        Me.edImportoPromo.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'edImportoVendita
        '
        Me.edImportoVendita.DecimalDigits = 2
        Me.edImportoVendita.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edImportoVendita.FormatMask = Janus.Windows.GridEX.NumericEditFormatMask.Currency
        Me.edImportoVendita.Location = New System.Drawing.Point(265, 16)
        Me.edImportoVendita.MaxLength = 10
        Me.edImportoVendita.Name = "edImportoVendita"
        Me.edImportoVendita.ReadOnly = True
        Me.edImportoVendita.Size = New System.Drawing.Size(75, 23)
        Me.edImportoVendita.TabIndex = 67
        Me.edImportoVendita.TabStop = False
        Me.edImportoVendita.Text = "€ 0,00"
        Me.edImportoVendita.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'edPrzPromo
        '
        Me.edPrzPromo.DecimalDigits = 2
        Me.edPrzPromo.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edPrzPromo.FormatMask = Janus.Windows.GridEX.NumericEditFormatMask.Currency
        Me.edPrzPromo.Location = New System.Drawing.Point(102, 41)
        Me.edPrzPromo.MaxLength = 10
        Me.edPrzPromo.Name = "edPrzPromo"
        Me.edPrzPromo.ReadOnly = True
        Me.edPrzPromo.Size = New System.Drawing.Size(55, 23)
        Me.edPrzPromo.TabIndex = 66
        Me.edPrzPromo.TabStop = False
        Me.edPrzPromo.Text = "€ 0,00"
        Me.edPrzPromo.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'edPrzVendita
        '
        Me.edPrzVendita.BackColor = System.Drawing.Color.Yellow
        Me.edPrzVendita.DecimalDigits = 2
        Me.edPrzVendita.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edPrzVendita.FormatMask = Janus.Windows.GridEX.NumericEditFormatMask.Currency
        Me.edPrzVendita.Location = New System.Drawing.Point(102, 17)
        Me.edPrzVendita.MaxLength = 10
        Me.edPrzVendita.Name = "edPrzVendita"
        Me.edPrzVendita.Size = New System.Drawing.Size(55, 23)
        Me.edPrzVendita.TabIndex = 65
        Me.edPrzVendita.Text = "€ 0,00"
        Me.edPrzVendita.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'otpPercentuale
        '
        Me.otpPercentuale.Location = New System.Drawing.Point(615, 80)
        Me.otpPercentuale.Name = "otpPercentuale"
        Me.otpPercentuale.Size = New System.Drawing.Size(115, 15)
        Me.otpPercentuale.TabIndex = 82
        Me.otpPercentuale.Text = "Sconto"
        '
        'edQtaVendita
        '
        Me.edQtaVendita.BackColor = System.Drawing.Color.Yellow
        Me.edQtaVendita.DecimalDigits = 0
        Me.edQtaVendita.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edQtaVendita.Location = New System.Drawing.Point(105, 120)
        Me.edQtaVendita.MaxLength = 3
        Me.edQtaVendita.Name = "edQtaVendita"
        Me.edQtaVendita.Size = New System.Drawing.Size(39, 23)
        Me.edQtaVendita.TabIndex = 63
        Me.edQtaVendita.Text = "0"
        Me.edQtaVendita.Value = CType(0, Byte)
        Me.edQtaVendita.ValueType = Janus.Windows.GridEX.NumericEditValueType.Int
        '
        'optValore
        '
        Me.optValore.Checked = True
        Me.optValore.Location = New System.Drawing.Point(160, 85)
        Me.optValore.Name = "optValore"
        Me.optValore.Size = New System.Drawing.Size(115, 15)
        Me.optValore.TabIndex = 81
        Me.optValore.TabStop = True
        Me.optValore.Text = "Valore"
        '
        'ccFineValidita
        '
        Me.ccFineValidita.BackColor = System.Drawing.Color.Yellow
        Me.ccFineValidita.DropDownCalendar.Name = ""
        Me.ccFineValidita.Location = New System.Drawing.Point(620, 48)
        Me.ccFineValidita.MaxDate = New Date(2050, 12, 31, 0, 0, 0, 0)
        Me.ccFineValidita.Name = "ccFineValidita"
        Me.ccFineValidita.Size = New System.Drawing.Size(98, 23)
        Me.ccFineValidita.TabIndex = 72
        Me.ccFineValidita.Value = New Date(2016, 9, 14, 0, 0, 0, 0)
        '
        'edQtaPromo
        '
        Me.edQtaPromo.BackColor = System.Drawing.Color.White
        Me.edQtaPromo.DecimalDigits = 0
        Me.edQtaPromo.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edQtaPromo.Location = New System.Drawing.Point(105, 144)
        Me.edQtaPromo.MaxLength = 3
        Me.edQtaPromo.Name = "edQtaPromo"
        Me.edQtaPromo.ReadOnly = True
        Me.edQtaPromo.Size = New System.Drawing.Size(39, 23)
        Me.edQtaPromo.TabIndex = 64
        Me.edQtaPromo.TabStop = False
        Me.edQtaPromo.Text = "0"
        Me.edQtaPromo.Value = CType(0, Byte)
        Me.edQtaPromo.ValueType = Janus.Windows.GridEX.NumericEditValueType.Int
        '
        'ccInizioValidita
        '
        Me.ccInizioValidita.BackColor = System.Drawing.Color.Yellow
        Me.ccInizioValidita.DropDownCalendar.Name = ""
        Me.ccInizioValidita.Location = New System.Drawing.Point(620, 25)
        Me.ccInizioValidita.Name = "ccInizioValidita"
        Me.ccInizioValidita.Size = New System.Drawing.Size(98, 23)
        Me.ccInizioValidita.TabIndex = 71
        Me.ccInizioValidita.Value = New Date(2016, 9, 14, 0, 0, 0, 0)
        '
        'edDescrizione
        '
        Me.edDescrizione.BackColor = System.Drawing.SystemColors.Window
        Me.edDescrizione.Location = New System.Drawing.Point(84, 50)
        Me.edDescrizione.Name = "edDescrizione"
        Me.edDescrizione.Size = New System.Drawing.Size(318, 23)
        Me.edDescrizione.TabIndex = 57
        '
        'edCodice
        '
        Me.edCodice.BackColor = System.Drawing.Color.Yellow
        Me.edCodice.Location = New System.Drawing.Point(84, 26)
        Me.edCodice.Name = "edCodice"
        Me.edCodice.Size = New System.Drawing.Size(163, 23)
        Me.edCodice.TabIndex = 56
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = Global.DorvoRio.My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(566, 221)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'Label8
        '
        Label8.AutoSize = True
        Label8.BackColor = System.Drawing.Color.Transparent
        Label8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label8.Location = New System.Drawing.Point(70, 45)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(20, 16)
        Label8.TabIndex = 78
        Label8.Text = "%"
        '
        'frmNuovaPromoArticoli
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(757, 260)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiPanelNuovo)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNuovaPromoArticoli"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Nuova Promozione"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanelNuovo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanelNuovo.ResumeLayout(False)
        Me.uiPanelNuovoSCContainer.ResumeLayout(False)
        CType(Me.gbNuovaPromo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbNuovaPromo.ResumeLayout(False)
        Me.gbNuovaPromo.PerformLayout()
        CType(Me.grpSconto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSconto.ResumeLayout(False)
        Me.grpSconto.PerformLayout()
        CType(Me.grpVAlore, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpVAlore.ResumeLayout(False)
        Me.grpVAlore.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiPanelNuovo As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanelNuovoSCContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents gbNuovaPromo As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents edDescrizione As System.Windows.Forms.TextBox
    Friend WithEvents edCodice As System.Windows.Forms.TextBox
    Friend WithEvents edImportoPromo As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edImportoVendita As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edPrzPromo As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edPrzVendita As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edQtaPromo As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edQtaVendita As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents ccFineValidita As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ccInizioValidita As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents edImportoPromoRichiesto As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents grpSconto As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents grpVAlore As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents otpPercentuale As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optValore As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents edScontoPercentuale As Janus.Windows.GridEX.EditControls.NumericEditBox
End Class
