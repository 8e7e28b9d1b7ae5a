<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmModificaRigaArticolo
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim JanusColorScheme1 As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.VisualStyleManager1 = New Janus.Windows.Common.VisualStyleManager(Me.components)
        Me.pnlTastierino = New Janus.Windows.UI.Dock.UIPanel
        Me.uiPanel0Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel
        Me.pulsante1 = New Janus.Windows.EditControls.UIButton
        Me.pulsante2 = New Janus.Windows.EditControls.UIButton
        Me.pulsante3 = New Janus.Windows.EditControls.UIButton
        Me.pulsante4 = New Janus.Windows.EditControls.UIButton
        Me.pulsante5 = New Janus.Windows.EditControls.UIButton
        Me.pulsante6 = New Janus.Windows.EditControls.UIButton
        Me.pulsante7 = New Janus.Windows.EditControls.UIButton
        Me.pulsante8 = New Janus.Windows.EditControls.UIButton
        Me.pulsante9 = New Janus.Windows.EditControls.UIButton
        Me.pulsante0 = New Janus.Windows.EditControls.UIButton
        Me.btnDel = New Janus.Windows.EditControls.UIButton
        Me.UiButtonVirgola = New Janus.Windows.EditControls.UIButton
        Me.uiPanelMain = New Janus.Windows.UI.Dock.UIPanel
        Me.uiPanelMainContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton
        Me.btnOK = New Janus.Windows.EditControls.UIButton
        Me.gDati = New Janus.Windows.EditControls.UIGroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.edDeduzione = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.lblScontoPerc = New System.Windows.Forms.Label
        Me.lblSconto = New System.Windows.Forms.Label
        Me.edSconto = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.lblDeduzione = New System.Windows.Forms.Label
        Me.lblPrezzoAn = New System.Windows.Forms.Label
        Me.edPrezzoOriginale = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.edDeduzioneTotale = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.cmbTipoAzione = New Janus.Windows.EditControls.UIComboBox
        Me.lblTipoVendita = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.edQuantita = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.lblPrezzo = New System.Windows.Forms.Label
        Me.edPrezzo = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.lblImporto = New System.Windows.Forms.Label
        Me.edDescrizione = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.edArticolo = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.edImporto = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlTastierino, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTastierino.SuspendLayout()
        Me.uiPanel0Container.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.uiPanelMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanelMain.SuspendLayout()
        Me.uiPanelMainContainer.SuspendLayout()
        CType(Me.gDati, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gDati.SuspendLayout()
        Me.SuspendLayout()
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.AllowPanelDrag = False
        Me.UiPanelManager1.AllowPanelDrop = False
        Me.UiPanelManager1.AllowPanelResize = False
        Me.UiPanelManager1.ContainerControl = Me
        Me.UiPanelManager1.DefaultPanelSettings.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseCustomInnerAreaStyle
        Me.UiPanelManager1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        Me.UiPanelManager1.VisualStyleManager = Me.VisualStyleManager1
        Me.pnlTastierino.Id = New System.Guid("04c1ce7e-f8d4-4474-8825-09f775c78f6e")
        Me.UiPanelManager1.Panels.Add(Me.pnlTastierino)
        Me.uiPanelMain.Id = New System.Guid("fc2060b8-d110-4ea7-a693-9288a0896fbe")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelMain)
        '
        'Design Time Panel Info:
        '
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("04c1ce7e-f8d4-4474-8825-09f775c78f6e"), Janus.Windows.UI.Dock.PanelDockStyle.Right, New System.Drawing.Size(320, 428), True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("fc2060b8-d110-4ea7-a693-9288a0896fbe"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(430, 428), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("196c6d73-2bed-4971-ae1a-fd95b6ca7eca"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("6ffe3f5a-f82e-4e19-8952-0be659810e85"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("04c1ce7e-f8d4-4474-8825-09f775c78f6e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("fc2060b8-d110-4ea7-a693-9288a0896fbe"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        JanusColorScheme1.HighlightTextColor = System.Drawing.SystemColors.HighlightText
        JanusColorScheme1.Name = "Scheme0"
        JanusColorScheme1.Office2007CustomColor = System.Drawing.Color.Empty
        JanusColorScheme1.VisualStyle = Janus.Windows.Common.VisualStyle.Office2007
        Me.VisualStyleManager1.ColorSchemes.Add(JanusColorScheme1)
        '
        'pnlTastierino
        '
        Me.pnlTastierino.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.pnlTastierino.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseCustomInnerAreaStyle
        Me.pnlTastierino.InnerContainer = Me.uiPanel0Container
        Me.pnlTastierino.Location = New System.Drawing.Point(433, 3)
        Me.pnlTastierino.Name = "pnlTastierino"
        Me.pnlTastierino.Size = New System.Drawing.Size(320, 428)
        Me.pnlTastierino.TabIndex = 4
        Me.pnlTastierino.Text = "Panel 0"
        '
        'uiPanel0Container
        '
        Me.uiPanel0Container.Controls.Add(Me.TableLayoutPanel6)
        Me.uiPanel0Container.Location = New System.Drawing.Point(5, 1)
        Me.uiPanel0Container.Name = "uiPanel0Container"
        Me.uiPanel0Container.Size = New System.Drawing.Size(314, 426)
        Me.uiPanel0Container.TabIndex = 0
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel6.ColumnCount = 3
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.pulsante1, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.pulsante2, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.pulsante3, 2, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.pulsante4, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.pulsante5, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.pulsante6, 2, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.pulsante7, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.pulsante8, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.pulsante9, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.pulsante0, 1, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.btnDel, 0, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.UiButtonVirgola, 2, 4)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 6
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.60001!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.60001!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.60001!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.60001!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.60001!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 21.99993!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(314, 426)
        Me.TableLayoutPanel6.TabIndex = 4
        '
        'pulsante1
        '
        Me.pulsante1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pulsante1.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!)
        Me.pulsante1.HighlightActiveButton = False
        Me.pulsante1.Location = New System.Drawing.Point(3, 135)
        Me.pulsante1.Name = "pulsante1"
        Me.pulsante1.Size = New System.Drawing.Size(97, 60)
        Me.pulsante1.TabIndex = 0
        Me.pulsante1.Text = "1"
        Me.pulsante1.VisualStyleManager = Me.VisualStyleManager1
        '
        'pulsante2
        '
        Me.pulsante2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pulsante2.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!)
        Me.pulsante2.Location = New System.Drawing.Point(106, 135)
        Me.pulsante2.Name = "pulsante2"
        Me.pulsante2.Size = New System.Drawing.Size(100, 60)
        Me.pulsante2.TabIndex = 1
        Me.pulsante2.Text = "2"
        Me.pulsante2.VisualStyleManager = Me.VisualStyleManager1
        '
        'pulsante3
        '
        Me.pulsante3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pulsante3.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!)
        Me.pulsante3.Location = New System.Drawing.Point(212, 135)
        Me.pulsante3.Name = "pulsante3"
        Me.pulsante3.Size = New System.Drawing.Size(99, 60)
        Me.pulsante3.TabIndex = 2
        Me.pulsante3.Text = "3"
        Me.pulsante3.VisualStyleManager = Me.VisualStyleManager1
        '
        'pulsante4
        '
        Me.pulsante4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pulsante4.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!)
        Me.pulsante4.HighlightActiveButton = False
        Me.pulsante4.Location = New System.Drawing.Point(3, 69)
        Me.pulsante4.Name = "pulsante4"
        Me.pulsante4.Size = New System.Drawing.Size(97, 60)
        Me.pulsante4.TabIndex = 3
        Me.pulsante4.Text = "4"
        Me.pulsante4.VisualStyleManager = Me.VisualStyleManager1
        '
        'pulsante5
        '
        Me.pulsante5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pulsante5.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!)
        Me.pulsante5.Location = New System.Drawing.Point(106, 69)
        Me.pulsante5.Name = "pulsante5"
        Me.pulsante5.Size = New System.Drawing.Size(100, 60)
        Me.pulsante5.TabIndex = 4
        Me.pulsante5.Text = "5"
        Me.pulsante5.VisualStyleManager = Me.VisualStyleManager1
        '
        'pulsante6
        '
        Me.pulsante6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pulsante6.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!)
        Me.pulsante6.Location = New System.Drawing.Point(212, 69)
        Me.pulsante6.Name = "pulsante6"
        Me.pulsante6.Size = New System.Drawing.Size(99, 60)
        Me.pulsante6.TabIndex = 5
        Me.pulsante6.Text = "6"
        Me.pulsante6.VisualStyleManager = Me.VisualStyleManager1
        '
        'pulsante7
        '
        Me.pulsante7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pulsante7.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!)
        Me.pulsante7.HighlightActiveButton = False
        Me.pulsante7.Location = New System.Drawing.Point(3, 3)
        Me.pulsante7.Name = "pulsante7"
        Me.pulsante7.Size = New System.Drawing.Size(97, 60)
        Me.pulsante7.TabIndex = 6
        Me.pulsante7.Text = "7"
        Me.pulsante7.VisualStyleManager = Me.VisualStyleManager1
        '
        'pulsante8
        '
        Me.pulsante8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pulsante8.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!)
        Me.pulsante8.Location = New System.Drawing.Point(106, 3)
        Me.pulsante8.Name = "pulsante8"
        Me.pulsante8.Size = New System.Drawing.Size(100, 60)
        Me.pulsante8.TabIndex = 7
        Me.pulsante8.Text = "8"
        Me.pulsante8.VisualStyleManager = Me.VisualStyleManager1
        '
        'pulsante9
        '
        Me.pulsante9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pulsante9.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!)
        Me.pulsante9.Location = New System.Drawing.Point(212, 3)
        Me.pulsante9.Name = "pulsante9"
        Me.pulsante9.Size = New System.Drawing.Size(99, 60)
        Me.pulsante9.TabIndex = 8
        Me.pulsante9.Text = "9"
        Me.pulsante9.VisualStyleManager = Me.VisualStyleManager1
        '
        'pulsante0
        '
        Me.pulsante0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pulsante0.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pulsante0.Location = New System.Drawing.Point(106, 201)
        Me.pulsante0.Name = "pulsante0"
        Me.pulsante0.Size = New System.Drawing.Size(100, 60)
        Me.pulsante0.TabIndex = 9
        Me.pulsante0.Text = "0"
        Me.pulsante0.VisualStyleManager = Me.VisualStyleManager1
        '
        'btnDel
        '
        Me.btnDel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnDel.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDel.Location = New System.Drawing.Point(3, 267)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(97, 60)
        Me.btnDel.TabIndex = 10
        Me.btnDel.Text = "Del"
        Me.btnDel.VisualStyleManager = Me.VisualStyleManager1
        '
        'UiButtonVirgola
        '
        Me.UiButtonVirgola.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UiButtonVirgola.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UiButtonVirgola.Location = New System.Drawing.Point(212, 267)
        Me.UiButtonVirgola.Name = "UiButtonVirgola"
        Me.UiButtonVirgola.Size = New System.Drawing.Size(99, 60)
        Me.UiButtonVirgola.TabIndex = 11
        Me.UiButtonVirgola.Text = ","
        Me.UiButtonVirgola.VisualStyleManager = Me.VisualStyleManager1
        '
        'uiPanelMain
        '
        Me.uiPanelMain.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanelMain.InnerContainer = Me.uiPanelMainContainer
        Me.uiPanelMain.Location = New System.Drawing.Point(3, 3)
        Me.uiPanelMain.Name = "uiPanelMain"
        Me.uiPanelMain.Size = New System.Drawing.Size(430, 428)
        Me.uiPanelMain.TabIndex = 4
        Me.uiPanelMain.Text = "Panel 0"
        '
        'uiPanelMainContainer
        '
        Me.uiPanelMainContainer.Controls.Add(Me.btnAnnulla)
        Me.uiPanelMainContainer.Controls.Add(Me.btnOK)
        Me.uiPanelMainContainer.Controls.Add(Me.gDati)
        Me.uiPanelMainContainer.Location = New System.Drawing.Point(1, 1)
        Me.uiPanelMainContainer.Name = "uiPanelMainContainer"
        Me.uiPanelMainContainer.Size = New System.Drawing.Size(428, 426)
        Me.uiPanelMainContainer.TabIndex = 0
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(329, 387)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(88, 34)
        Me.btnAnnulla.TabIndex = 22
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        Me.btnAnnulla.VisualStyleManager = Me.VisualStyleManager1
        '
        'btnOK
        '
        Me.btnOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(209, 387)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(85, 33)
        Me.btnOK.TabIndex = 21
        Me.btnOK.Text = "OK"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        Me.btnOK.VisualStyleManager = Me.VisualStyleManager1
        '
        'gDati
        '
        Me.gDati.BackColor = System.Drawing.Color.Transparent
        Me.gDati.Controls.Add(Me.Label3)
        Me.gDati.Controls.Add(Me.edDeduzione)
        Me.gDati.Controls.Add(Me.lblScontoPerc)
        Me.gDati.Controls.Add(Me.lblSconto)
        Me.gDati.Controls.Add(Me.edSconto)
        Me.gDati.Controls.Add(Me.lblDeduzione)
        Me.gDati.Controls.Add(Me.lblPrezzoAn)
        Me.gDati.Controls.Add(Me.edPrezzoOriginale)
        Me.gDati.Controls.Add(Me.edDeduzioneTotale)
        Me.gDati.Controls.Add(Me.cmbTipoAzione)
        Me.gDati.Controls.Add(Me.lblTipoVendita)
        Me.gDati.Controls.Add(Me.Label5)
        Me.gDati.Controls.Add(Me.edQuantita)
        Me.gDati.Controls.Add(Me.lblPrezzo)
        Me.gDati.Controls.Add(Me.edPrezzo)
        Me.gDati.Controls.Add(Me.lblImporto)
        Me.gDati.Controls.Add(Me.edDescrizione)
        Me.gDati.Controls.Add(Me.Label2)
        Me.gDati.Controls.Add(Me.edArticolo)
        Me.gDati.Controls.Add(Me.Label1)
        Me.gDati.Controls.Add(Me.edImporto)
        Me.gDati.Location = New System.Drawing.Point(9, 1)
        Me.gDati.Name = "gDati"
        Me.gDati.Size = New System.Drawing.Size(410, 381)
        Me.gDati.TabIndex = 23
        Me.gDati.Text = "Dati Articolo"
        Me.gDati.VisualStyleManager = Me.VisualStyleManager1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(251, 188)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(14, 20)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "/"
        '
        'edDeduzione
        '
        Me.edDeduzione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edDeduzione.BackColor = System.Drawing.Color.Yellow
        Me.edDeduzione.DecimalDigits = 2
        Me.edDeduzione.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edDeduzione.ForeColor = System.Drawing.Color.Black
        Me.edDeduzione.FormatString = "n2"
        Me.edDeduzione.Location = New System.Drawing.Point(134, 185)
        Me.edDeduzione.MaxLength = 10
        Me.edDeduzione.Name = "edDeduzione"
        Me.edDeduzione.Size = New System.Drawing.Size(117, 26)
        Me.edDeduzione.TabIndex = 26
        Me.edDeduzione.Text = "0,00"
        Me.edDeduzione.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edDeduzione.VisualStyleManager = Me.VisualStyleManager1
        '
        'lblScontoPerc
        '
        Me.lblScontoPerc.AutoSize = True
        Me.lblScontoPerc.BackColor = System.Drawing.Color.Transparent
        Me.lblScontoPerc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScontoPerc.Location = New System.Drawing.Point(385, 188)
        Me.lblScontoPerc.Name = "lblScontoPerc"
        Me.lblScontoPerc.Size = New System.Drawing.Size(24, 20)
        Me.lblScontoPerc.TabIndex = 25
        Me.lblScontoPerc.Text = "%"
        '
        'lblSconto
        '
        Me.lblSconto.AutoSize = True
        Me.lblSconto.BackColor = System.Drawing.Color.Transparent
        Me.lblSconto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSconto.Location = New System.Drawing.Point(17, 191)
        Me.lblSconto.Name = "lblSconto"
        Me.lblSconto.Size = New System.Drawing.Size(108, 15)
        Me.lblSconto.TabIndex = 24
        Me.lblSconto.Text = "Deduz. / Sconto"
        '
        'edSconto
        '
        Me.edSconto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edSconto.BackColor = System.Drawing.Color.Yellow
        Me.edSconto.DecimalDigits = 0
        Me.edSconto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edSconto.ForeColor = System.Drawing.Color.Black
        Me.edSconto.FormatString = "n0"
        Me.edSconto.Location = New System.Drawing.Point(268, 185)
        Me.edSconto.MaxLength = 3
        Me.edSconto.Name = "edSconto"
        Me.edSconto.Size = New System.Drawing.Size(117, 26)
        Me.edSconto.TabIndex = 1
        Me.edSconto.Text = "0"
        Me.edSconto.Value = CType(0US, UShort)
        Me.edSconto.ValueType = Janus.Windows.GridEX.NumericEditValueType.UInt16
        Me.edSconto.VisualStyleManager = Me.VisualStyleManager1
        '
        'lblDeduzione
        '
        Me.lblDeduzione.AutoSize = True
        Me.lblDeduzione.BackColor = System.Drawing.Color.Transparent
        Me.lblDeduzione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeduzione.Location = New System.Drawing.Point(17, 351)
        Me.lblDeduzione.Name = "lblDeduzione"
        Me.lblDeduzione.Size = New System.Drawing.Size(58, 13)
        Me.lblDeduzione.TabIndex = 23
        Me.lblDeduzione.Text = "Deduzione"
        '
        'lblPrezzoAn
        '
        Me.lblPrezzoAn.AutoSize = True
        Me.lblPrezzoAn.BackColor = System.Drawing.Color.Transparent
        Me.lblPrezzoAn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrezzoAn.Location = New System.Drawing.Point(17, 113)
        Me.lblPrezzoAn.Name = "lblPrezzoAn"
        Me.lblPrezzoAn.Size = New System.Drawing.Size(103, 13)
        Me.lblPrezzoAn.TabIndex = 20
        Me.lblPrezzoAn.Text = "Prezzo di anagrafica"
        '
        'edPrezzoOriginale
        '
        Me.edPrezzoOriginale.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edPrezzoOriginale.BackColor = System.Drawing.Color.White
        Me.edPrezzoOriginale.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edPrezzoOriginale.DecimalDigits = 2
        Me.edPrezzoOriginale.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edPrezzoOriginale.ForeColor = System.Drawing.Color.Black
        Me.edPrezzoOriginale.FormatString = "n2"
        Me.edPrezzoOriginale.Location = New System.Drawing.Point(268, 106)
        Me.edPrezzoOriginale.Name = "edPrezzoOriginale"
        Me.edPrezzoOriginale.ReadOnly = True
        Me.edPrezzoOriginale.Size = New System.Drawing.Size(117, 26)
        Me.edPrezzoOriginale.TabIndex = 19
        Me.edPrezzoOriginale.TabStop = False
        Me.edPrezzoOriginale.Text = "0,00"
        Me.edPrezzoOriginale.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edPrezzoOriginale.VisualStyleManager = Me.VisualStyleManager1
        '
        'edDeduzioneTotale
        '
        Me.edDeduzioneTotale.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edDeduzioneTotale.BackColor = System.Drawing.Color.White
        Me.edDeduzioneTotale.DecimalDigits = 2
        Me.edDeduzioneTotale.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edDeduzioneTotale.ForeColor = System.Drawing.Color.Black
        Me.edDeduzioneTotale.FormatString = "n2"
        Me.edDeduzioneTotale.Location = New System.Drawing.Point(268, 346)
        Me.edDeduzioneTotale.Name = "edDeduzioneTotale"
        Me.edDeduzioneTotale.ReadOnly = True
        Me.edDeduzioneTotale.Size = New System.Drawing.Size(117, 26)
        Me.edDeduzioneTotale.TabIndex = 21
        Me.edDeduzioneTotale.TabStop = False
        Me.edDeduzioneTotale.Text = "0,00"
        Me.edDeduzioneTotale.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edDeduzioneTotale.VisualStyleManager = Me.VisualStyleManager1
        '
        'cmbTipoAzione
        '
        Me.cmbTipoAzione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTipoAzione.BackColor = System.Drawing.Color.Yellow
        Me.cmbTipoAzione.BorderStyle = Janus.Windows.UI.BorderStyle.Sunken
        Me.cmbTipoAzione.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbTipoAzione.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoAzione.ForeColor = System.Drawing.Color.Black
        Me.cmbTipoAzione.Location = New System.Drawing.Point(268, 266)
        Me.cmbTipoAzione.Name = "cmbTipoAzione"
        Me.cmbTipoAzione.Size = New System.Drawing.Size(117, 26)
        Me.cmbTipoAzione.TabIndex = 3
        Me.cmbTipoAzione.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        Me.cmbTipoAzione.VisualStyleManager = Me.VisualStyleManager1
        '
        'lblTipoVendita
        '
        Me.lblTipoVendita.AutoSize = True
        Me.lblTipoVendita.BackColor = System.Drawing.Color.Transparent
        Me.lblTipoVendita.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipoVendita.Location = New System.Drawing.Point(17, 271)
        Me.lblTipoVendita.Name = "lblTipoVendita"
        Me.lblTipoVendita.Size = New System.Drawing.Size(82, 15)
        Me.lblTipoVendita.TabIndex = 17
        Me.lblTipoVendita.Text = "Tipo Azione"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(17, 231)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 15)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Quantità"
        '
        'edQuantita
        '
        Me.edQuantita.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edQuantita.BackColor = System.Drawing.Color.Yellow
        Me.edQuantita.DecimalDigits = 2
        Me.edQuantita.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edQuantita.ForeColor = System.Drawing.Color.Black
        Me.edQuantita.FormatString = "n2"
        Me.edQuantita.Location = New System.Drawing.Point(268, 226)
        Me.edQuantita.MaxLength = 10
        Me.edQuantita.Name = "edQuantita"
        Me.edQuantita.Size = New System.Drawing.Size(117, 26)
        Me.edQuantita.TabIndex = 2
        Me.edQuantita.Text = "0,00"
        Me.edQuantita.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edQuantita.VisualStyleManager = Me.VisualStyleManager1
        '
        'lblPrezzo
        '
        Me.lblPrezzo.AutoSize = True
        Me.lblPrezzo.BackColor = System.Drawing.Color.Transparent
        Me.lblPrezzo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrezzo.Location = New System.Drawing.Point(17, 151)
        Me.lblPrezzo.Name = "lblPrezzo"
        Me.lblPrezzo.Size = New System.Drawing.Size(111, 15)
        Me.lblPrezzo.TabIndex = 14
        Me.lblPrezzo.Text = "Prezzo proposto"
        '
        'edPrezzo
        '
        Me.edPrezzo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edPrezzo.BackColor = System.Drawing.Color.Yellow
        Me.edPrezzo.DecimalDigits = 2
        Me.edPrezzo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edPrezzo.ForeColor = System.Drawing.Color.Black
        Me.edPrezzo.FormatString = "n2"
        Me.edPrezzo.Location = New System.Drawing.Point(268, 146)
        Me.edPrezzo.MaxLength = 10
        Me.edPrezzo.Name = "edPrezzo"
        Me.edPrezzo.Size = New System.Drawing.Size(117, 26)
        Me.edPrezzo.TabIndex = 0
        Me.edPrezzo.Text = "0,00"
        Me.edPrezzo.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edPrezzo.VisualStyleManager = Me.VisualStyleManager1
        '
        'lblImporto
        '
        Me.lblImporto.AutoSize = True
        Me.lblImporto.BackColor = System.Drawing.Color.Transparent
        Me.lblImporto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImporto.Location = New System.Drawing.Point(17, 311)
        Me.lblImporto.Name = "lblImporto"
        Me.lblImporto.Size = New System.Drawing.Size(56, 15)
        Me.lblImporto.TabIndex = 12
        Me.lblImporto.Text = "Importo"
        '
        'edDescrizione
        '
        Me.edDescrizione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edDescrizione.BackColor = System.Drawing.Color.White
        Me.edDescrizione.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edDescrizione.Location = New System.Drawing.Point(127, 63)
        Me.edDescrizione.Name = "edDescrizione"
        Me.edDescrizione.ReadOnly = True
        Me.edDescrizione.Size = New System.Drawing.Size(278, 26)
        Me.edDescrizione.TabIndex = 11
        Me.edDescrizione.TabStop = False
        Me.edDescrizione.TextAlignment = Janus.Windows.GridEX.TextAlignment.Near
        Me.edDescrizione.VisualStyleManager = Me.VisualStyleManager1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(17, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Descrizione"
        '
        'edArticolo
        '
        Me.edArticolo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edArticolo.BackColor = System.Drawing.Color.White
        Me.edArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edArticolo.Location = New System.Drawing.Point(127, 23)
        Me.edArticolo.Name = "edArticolo"
        Me.edArticolo.ReadOnly = True
        Me.edArticolo.Size = New System.Drawing.Size(278, 26)
        Me.edArticolo.TabIndex = 9
        Me.edArticolo.TabStop = False
        Me.edArticolo.TextAlignment = Janus.Windows.GridEX.TextAlignment.Near
        Me.edArticolo.VisualStyleManager = Me.VisualStyleManager1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(17, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Codice Articolo"
        '
        'edImporto
        '
        Me.edImporto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edImporto.BackColor = System.Drawing.Color.White
        Me.edImporto.DecimalDigits = 2
        Me.edImporto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edImporto.ForeColor = System.Drawing.Color.Black
        Me.edImporto.FormatString = "n2"
        Me.edImporto.Location = New System.Drawing.Point(268, 306)
        Me.edImporto.Name = "edImporto"
        Me.edImporto.ReadOnly = True
        Me.edImporto.Size = New System.Drawing.Size(117, 26)
        Me.edImporto.TabIndex = 0
        Me.edImporto.TabStop = False
        Me.edImporto.Text = "0,00"
        Me.edImporto.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edImporto.VisualStyleManager = Me.VisualStyleManager1
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(200, 100)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'frmModificaRigaArticolo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(756, 434)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiPanelMain)
        Me.Controls.Add(Me.pnlTastierino)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmModificaRigaArticolo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "MODIFICA DATI ARTICOLO"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlTastierino, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTastierino.ResumeLayout(False)
        Me.uiPanel0Container.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        CType(Me.uiPanelMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanelMain.ResumeLayout(False)
        Me.uiPanelMainContainer.ResumeLayout(False)
        CType(Me.gDati, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gDati.ResumeLayout(False)
        Me.gDati.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents VisualStyleManager1 As Janus.Windows.Common.VisualStyleManager
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pnlTastierino As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel0Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pulsante1 As Janus.Windows.EditControls.UIButton
    Friend WithEvents pulsante2 As Janus.Windows.EditControls.UIButton
    Friend WithEvents pulsante3 As Janus.Windows.EditControls.UIButton
    Friend WithEvents pulsante4 As Janus.Windows.EditControls.UIButton
    Friend WithEvents pulsante5 As Janus.Windows.EditControls.UIButton
    Friend WithEvents pulsante6 As Janus.Windows.EditControls.UIButton
    Friend WithEvents pulsante7 As Janus.Windows.EditControls.UIButton
    Friend WithEvents pulsante8 As Janus.Windows.EditControls.UIButton
    Friend WithEvents pulsante9 As Janus.Windows.EditControls.UIButton
    Friend WithEvents pulsante0 As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnDel As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiButtonVirgola As Janus.Windows.EditControls.UIButton
    Friend WithEvents uiPanelMain As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanelMainContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents gDati As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents lblScontoPerc As System.Windows.Forms.Label
    Friend WithEvents lblSconto As System.Windows.Forms.Label
    Friend WithEvents lblDeduzione As System.Windows.Forms.Label
    Friend WithEvents lblPrezzoAn As System.Windows.Forms.Label
    Friend WithEvents edPrezzoOriginale As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edDeduzioneTotale As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents cmbTipoAzione As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents lblTipoVendita As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblPrezzo As System.Windows.Forms.Label
    Friend WithEvents edPrezzo As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents lblImporto As System.Windows.Forms.Label
    Friend WithEvents edDescrizione As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents edArticolo As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents edImporto As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents edDeduzione As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edSconto As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edQuantita As Janus.Windows.GridEX.EditControls.NumericEditBox
End Class
