<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTotaliSC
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Label1 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim Label5 As System.Windows.Forms.Label
        Dim Label7 As System.Windows.Forms.Label
        Dim Label8 As System.Windows.Forms.Label
        Dim Label9 As System.Windows.Forms.Label
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiPanel0 = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanel0Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.gDatiChiusura = New Janus.Windows.EditControls.UIGroupBox()
        Me.edCalcolatoALTRO = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.edCalcolatoASSEGNI = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.edCapi = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblOrario = New System.Windows.Forms.Label()
        Me.lblGiornata = New System.Windows.Forms.Label()
        Me.edCalcolato = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.edCalcolatoCARTA = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.edCalcolatoPOS = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.edCalcolatoCONT = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton()
        Label1 = New System.Windows.Forms.Label()
        Label2 = New System.Windows.Forms.Label()
        Label3 = New System.Windows.Forms.Label()
        Label5 = New System.Windows.Forms.Label()
        Label7 = New System.Windows.Forms.Label()
        Label8 = New System.Windows.Forms.Label()
        Label9 = New System.Windows.Forms.Label()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanel0.SuspendLayout()
        Me.uiPanel0Container.SuspendLayout()
        CType(Me.gDatiChiusura, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gDatiChiusura.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Label1.AutoSize = True
        Label1.BackColor = System.Drawing.Color.Transparent
        Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label1.Location = New System.Drawing.Point(33, 104)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(78, 15)
        Label1.TabIndex = 63
        Label1.Text = "CONTANTI:"
        Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Label2.AutoSize = True
        Label2.BackColor = System.Drawing.Color.Transparent
        Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label2.Location = New System.Drawing.Point(35, 141)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(39, 15)
        Label2.TabIndex = 70
        Label2.Text = "POS:"
        Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Label3.AutoSize = True
        Label3.BackColor = System.Drawing.Color.Transparent
        Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label3.Location = New System.Drawing.Point(35, 178)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(58, 15)
        Label3.TabIndex = 73
        Label3.Text = "CARTA :"
        Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Label5.AutoSize = True
        Label5.BackColor = System.Drawing.Color.Transparent
        Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label5.Location = New System.Drawing.Point(35, 296)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(66, 15)
        Label5.TabIndex = 79
        Label5.Text = "TOTALE :"
        Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Label7.AutoSize = True
        Label7.BackColor = System.Drawing.Color.Transparent
        Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label7.Location = New System.Drawing.Point(35, 348)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(45, 15)
        Label7.TabIndex = 88
        Label7.Text = "CAPI :"
        Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Label8.AutoSize = True
        Label8.BackColor = System.Drawing.Color.Transparent
        Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label8.Location = New System.Drawing.Point(35, 252)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(59, 15)
        Label8.TabIndex = 92
        Label8.Text = "ALTRO :"
        Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Label9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Label9.AutoSize = True
        Label9.BackColor = System.Drawing.Color.Transparent
        Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label9.Location = New System.Drawing.Point(35, 215)
        Label9.Name = "Label9"
        Label9.Size = New System.Drawing.Size(70, 15)
        Label9.TabIndex = 91
        Label9.Text = "ASSEGNI:"
        Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.AllowPanelDrag = False
        Me.UiPanelManager1.AllowPanelDrop = False
        Me.UiPanelManager1.AllowPanelResize = False
        Me.UiPanelManager1.ContainerControl = Me
        Me.uiPanel0.Id = New System.Guid("d80bd7ac-8932-4048-afa1-3a42cd9ae05d")
        Me.UiPanelManager1.Panels.Add(Me.uiPanel0)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("d80bd7ac-8932-4048-afa1-3a42cd9ae05d"), Janus.Windows.UI.Dock.PanelDockStyle.Left, New System.Drawing.Size(330, 433), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("d80bd7ac-8932-4048-afa1-3a42cd9ae05d"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiPanel0
        '
        Me.uiPanel0.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanel0.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormatStyle
        Me.uiPanel0.InnerContainer = Me.uiPanel0Container
        Me.uiPanel0.Location = New System.Drawing.Point(3, 3)
        Me.uiPanel0.Name = "uiPanel0"
        Me.uiPanel0.Size = New System.Drawing.Size(330, 433)
        Me.uiPanel0.TabIndex = 4
        Me.uiPanel0.Text = "Panel 0"
        '
        'uiPanel0Container
        '
        Me.uiPanel0Container.Controls.Add(Me.gDatiChiusura)
        Me.uiPanel0Container.Controls.Add(Me.btnAnnulla)
        Me.uiPanel0Container.Location = New System.Drawing.Point(1, 1)
        Me.uiPanel0Container.Name = "uiPanel0Container"
        Me.uiPanel0Container.Size = New System.Drawing.Size(328, 431)
        Me.uiPanel0Container.TabIndex = 0
        Me.uiPanel0Container.TabStop = False
        '
        'gDatiChiusura
        '
        Me.gDatiChiusura.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gDatiChiusura.BackColor = System.Drawing.Color.Transparent
        Me.gDatiChiusura.Controls.Add(Me.edCalcolatoALTRO)
        Me.gDatiChiusura.Controls.Add(Me.edCalcolatoASSEGNI)
        Me.gDatiChiusura.Controls.Add(Label8)
        Me.gDatiChiusura.Controls.Add(Label9)
        Me.gDatiChiusura.Controls.Add(Me.edCapi)
        Me.gDatiChiusura.Controls.Add(Label7)
        Me.gDatiChiusura.Controls.Add(Me.Label4)
        Me.gDatiChiusura.Controls.Add(Me.Label6)
        Me.gDatiChiusura.Controls.Add(Me.lblOrario)
        Me.gDatiChiusura.Controls.Add(Me.lblGiornata)
        Me.gDatiChiusura.Controls.Add(Me.edCalcolato)
        Me.gDatiChiusura.Controls.Add(Me.edCalcolatoCARTA)
        Me.gDatiChiusura.Controls.Add(Me.edCalcolatoPOS)
        Me.gDatiChiusura.Controls.Add(Me.edCalcolatoCONT)
        Me.gDatiChiusura.Controls.Add(Label5)
        Me.gDatiChiusura.Controls.Add(Label3)
        Me.gDatiChiusura.Controls.Add(Label2)
        Me.gDatiChiusura.Controls.Add(Label1)
        Me.gDatiChiusura.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gDatiChiusura.Location = New System.Drawing.Point(18, 8)
        Me.gDatiChiusura.Name = "gDatiChiusura"
        Me.gDatiChiusura.Size = New System.Drawing.Size(292, 386)
        Me.gDatiChiusura.TabIndex = 65
        Me.gDatiChiusura.Text = "Totali per cassa"
        '
        'edCalcolatoALTRO
        '
        Me.edCalcolatoALTRO.BackColor = System.Drawing.Color.White
        Me.edCalcolatoALTRO.EditMode = Janus.Windows.GridEX.NumericEditMode.Textbox
        Me.edCalcolatoALTRO.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edCalcolatoALTRO.FormatMask = Janus.Windows.GridEX.NumericEditFormatMask.Currency
        Me.edCalcolatoALTRO.FormatString = "0.00"
        Me.edCalcolatoALTRO.Location = New System.Drawing.Point(117, 244)
        Me.edCalcolatoALTRO.Name = "edCalcolatoALTRO"
        Me.edCalcolatoALTRO.ReadOnly = True
        Me.edCalcolatoALTRO.Size = New System.Drawing.Size(139, 26)
        Me.edCalcolatoALTRO.TabIndex = 94
        Me.edCalcolatoALTRO.TabStop = False
        Me.edCalcolatoALTRO.Text = "0,00"
        Me.edCalcolatoALTRO.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'edCalcolatoASSEGNI
        '
        Me.edCalcolatoASSEGNI.BackColor = System.Drawing.Color.White
        Me.edCalcolatoASSEGNI.EditMode = Janus.Windows.GridEX.NumericEditMode.Textbox
        Me.edCalcolatoASSEGNI.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edCalcolatoASSEGNI.FormatMask = Janus.Windows.GridEX.NumericEditFormatMask.Currency
        Me.edCalcolatoASSEGNI.FormatString = "0.00"
        Me.edCalcolatoASSEGNI.Location = New System.Drawing.Point(117, 207)
        Me.edCalcolatoASSEGNI.Name = "edCalcolatoASSEGNI"
        Me.edCalcolatoASSEGNI.ReadOnly = True
        Me.edCalcolatoASSEGNI.Size = New System.Drawing.Size(139, 26)
        Me.edCalcolatoASSEGNI.TabIndex = 93
        Me.edCalcolatoASSEGNI.TabStop = False
        Me.edCalcolatoASSEGNI.Text = "0,00"
        Me.edCalcolatoASSEGNI.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'edCapi
        '
        Me.edCapi.DecimalDigits = 0
        Me.edCapi.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.edCapi.Location = New System.Drawing.Point(117, 342)
        Me.edCapi.Name = "edCapi"
        Me.edCapi.Size = New System.Drawing.Size(139, 26)
        Me.edCapi.TabIndex = 90
        Me.edCapi.Text = "0"
        Me.edCapi.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(35, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 15)
        Me.Label4.TabIndex = 87
        Me.Label4.Text = "alle ore "
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(35, 28)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 15)
        Me.Label6.TabIndex = 86
        Me.Label6.Text = " di "
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOrario
        '
        Me.lblOrario.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOrario.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrario.Location = New System.Drawing.Point(83, 56)
        Me.lblOrario.Name = "lblOrario"
        Me.lblOrario.Size = New System.Drawing.Size(188, 22)
        Me.lblOrario.TabIndex = 85
        Me.lblOrario.Text = " "
        Me.lblOrario.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblOrario.Visible = False
        '
        'lblGiornata
        '
        Me.lblGiornata.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblGiornata.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGiornata.Location = New System.Drawing.Point(83, 24)
        Me.lblGiornata.Name = "lblGiornata"
        Me.lblGiornata.Size = New System.Drawing.Size(188, 22)
        Me.lblGiornata.TabIndex = 84
        Me.lblGiornata.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'edCalcolato
        '
        Me.edCalcolato.BackColor = System.Drawing.Color.Yellow
        Me.edCalcolato.EditMode = Janus.Windows.GridEX.NumericEditMode.Textbox
        Me.edCalcolato.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edCalcolato.FormatMask = Janus.Windows.GridEX.NumericEditFormatMask.Currency
        Me.edCalcolato.FormatString = "0.00"
        Me.edCalcolato.Location = New System.Drawing.Point(117, 286)
        Me.edCalcolato.Name = "edCalcolato"
        Me.edCalcolato.ReadOnly = True
        Me.edCalcolato.Size = New System.Drawing.Size(139, 35)
        Me.edCalcolato.TabIndex = 83
        Me.edCalcolato.TabStop = False
        Me.edCalcolato.Text = "0,00"
        Me.edCalcolato.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'edCalcolatoCARTA
        '
        Me.edCalcolatoCARTA.BackColor = System.Drawing.Color.White
        Me.edCalcolatoCARTA.EditMode = Janus.Windows.GridEX.NumericEditMode.Textbox
        Me.edCalcolatoCARTA.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edCalcolatoCARTA.FormatMask = Janus.Windows.GridEX.NumericEditFormatMask.Currency
        Me.edCalcolatoCARTA.FormatString = "0.00"
        Me.edCalcolatoCARTA.Location = New System.Drawing.Point(117, 170)
        Me.edCalcolatoCARTA.Name = "edCalcolatoCARTA"
        Me.edCalcolatoCARTA.ReadOnly = True
        Me.edCalcolatoCARTA.Size = New System.Drawing.Size(139, 26)
        Me.edCalcolatoCARTA.TabIndex = 82
        Me.edCalcolatoCARTA.TabStop = False
        Me.edCalcolatoCARTA.Text = "0,00"
        Me.edCalcolatoCARTA.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'edCalcolatoPOS
        '
        Me.edCalcolatoPOS.BackColor = System.Drawing.Color.White
        Me.edCalcolatoPOS.EditMode = Janus.Windows.GridEX.NumericEditMode.Textbox
        Me.edCalcolatoPOS.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edCalcolatoPOS.FormatMask = Janus.Windows.GridEX.NumericEditFormatMask.Currency
        Me.edCalcolatoPOS.FormatString = "0.00"
        Me.edCalcolatoPOS.Location = New System.Drawing.Point(117, 133)
        Me.edCalcolatoPOS.Name = "edCalcolatoPOS"
        Me.edCalcolatoPOS.ReadOnly = True
        Me.edCalcolatoPOS.Size = New System.Drawing.Size(139, 26)
        Me.edCalcolatoPOS.TabIndex = 81
        Me.edCalcolatoPOS.TabStop = False
        Me.edCalcolatoPOS.Text = "0,00"
        Me.edCalcolatoPOS.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'edCalcolatoCONT
        '
        Me.edCalcolatoCONT.BackColor = System.Drawing.Color.White
        Me.edCalcolatoCONT.EditMode = Janus.Windows.GridEX.NumericEditMode.Textbox
        Me.edCalcolatoCONT.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edCalcolatoCONT.FormatMask = Janus.Windows.GridEX.NumericEditFormatMask.Currency
        Me.edCalcolatoCONT.FormatString = "0.00"
        Me.edCalcolatoCONT.Location = New System.Drawing.Point(117, 96)
        Me.edCalcolatoCONT.Name = "edCalcolatoCONT"
        Me.edCalcolatoCONT.ReadOnly = True
        Me.edCalcolatoCONT.Size = New System.Drawing.Size(139, 26)
        Me.edCalcolatoCONT.TabIndex = 80
        Me.edCalcolatoCONT.TabStop = False
        Me.edCalcolatoCONT.Text = "0,00"
        Me.edCalcolatoCONT.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(211, 400)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 23)
        Me.btnAnnulla.TabIndex = 0
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'frmTotaliSC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(336, 439)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiPanel0)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTotaliSC"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TOTALI GIORNATA"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanel0.ResumeLayout(False)
        Me.uiPanel0Container.ResumeLayout(False)
        CType(Me.gDatiChiusura, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gDatiChiusura.ResumeLayout(False)
        Me.gDatiChiusura.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiPanel0 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel0Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents gDatiChiusura As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents edCalcolato As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edCalcolatoCARTA As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edCalcolatoPOS As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edCalcolatoCONT As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents lblGiornata As System.Windows.Forms.Label
    Friend WithEvents lblOrario As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents edCapi As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edCalcolatoALTRO As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edCalcolatoASSEGNI As Janus.Windows.GridEX.EditControls.NumericEditBox
End Class
