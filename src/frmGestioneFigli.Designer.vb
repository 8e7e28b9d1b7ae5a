<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGestioneFigli
    Inherits System.Windows.Forms.Form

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
        Me.components = New System.ComponentModel.Container()
        Dim gridFigli_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGestioneFigli))
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiPanel0 = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanel0Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.gNuovoFiglio = New Janus.Windows.EditControls.UIGroupBox()
        Me.btnCancella = New Janus.Windows.EditControls.UIButton()
        Me.btnModifica = New Janus.Windows.EditControls.UIButton()
        Me.btnAggiungiFiglio = New Janus.Windows.EditControls.UIButton()
        Me.edCostoFiglio = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.edDescrizioneFiglio = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.edPrezzoFiglio = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.gFigli = New Janus.Windows.EditControls.UIGroupBox()
        Me.gridFigli = New Janus.Windows.GridEX.GridEX()
        Me.gArticolo = New Janus.Windows.EditControls.UIGroupBox()
        Me.edPrezzo = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.edColore = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.edTaglia = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.edArticolo = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.edCosto = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.edDescrizione = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkContinuativo = New Janus.Windows.EditControls.UICheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btnOK = New Janus.Windows.EditControls.UIButton()
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanel0.SuspendLayout()
        Me.uiPanel0Container.SuspendLayout()
        CType(Me.gNuovoFiglio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gNuovoFiglio.SuspendLayout()
        CType(Me.gFigli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gFigli.SuspendLayout()
        CType(Me.gridFigli, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gArticolo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gArticolo.SuspendLayout()
        Me.SuspendLayout()
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.AllowPanelDrag = False
        Me.UiPanelManager1.AllowPanelDrop = False
        Me.UiPanelManager1.AllowPanelResize = False
        Me.UiPanelManager1.ContainerControl = Me
        Me.uiPanel0.Id = New System.Guid("356bd7c5-0b82-4bdc-804a-4e845e72a7bf")
        Me.UiPanelManager1.Panels.Add(Me.uiPanel0)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("356bd7c5-0b82-4bdc-804a-4e845e72a7bf"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(503, 472), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("356bd7c5-0b82-4bdc-804a-4e845e72a7bf"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiPanel0
        '
        Me.uiPanel0.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[True]
        Me.uiPanel0.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseInnerContainer
        Me.uiPanel0.InnerContainer = Me.uiPanel0Container
        Me.uiPanel0.Location = New System.Drawing.Point(3, 3)
        Me.uiPanel0.Name = "uiPanel0"
        Me.uiPanel0.Size = New System.Drawing.Size(503, 472)
        Me.uiPanel0.TabIndex = 4
        Me.uiPanel0.Text = "Panel 0"
        '
        'uiPanel0Container
        '
        Me.uiPanel0Container.Controls.Add(Me.gNuovoFiglio)
        Me.uiPanel0Container.Controls.Add(Me.gFigli)
        Me.uiPanel0Container.Controls.Add(Me.gArticolo)
        Me.uiPanel0Container.Controls.Add(Me.btnOK)
        Me.uiPanel0Container.Controls.Add(Me.btnAnnulla)
        Me.uiPanel0Container.Location = New System.Drawing.Point(1, 1)
        Me.uiPanel0Container.Name = "uiPanel0Container"
        Me.uiPanel0Container.Size = New System.Drawing.Size(501, 470)
        Me.uiPanel0Container.TabIndex = 0
        '
        'gNuovoFiglio
        '
        Me.gNuovoFiglio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gNuovoFiglio.BackColor = System.Drawing.Color.Transparent
        Me.gNuovoFiglio.Controls.Add(Me.btnCancella)
        Me.gNuovoFiglio.Controls.Add(Me.btnModifica)
        Me.gNuovoFiglio.Controls.Add(Me.btnAggiungiFiglio)
        Me.gNuovoFiglio.Controls.Add(Me.edCostoFiglio)
        Me.gNuovoFiglio.Controls.Add(Me.Label2)
        Me.gNuovoFiglio.Controls.Add(Me.edDescrizioneFiglio)
        Me.gNuovoFiglio.Controls.Add(Me.Label6)
        Me.gNuovoFiglio.Controls.Add(Me.Label7)
        Me.gNuovoFiglio.Controls.Add(Me.edPrezzoFiglio)
        Me.gNuovoFiglio.Location = New System.Drawing.Point(14, 291)
        Me.gNuovoFiglio.Name = "gNuovoFiglio"
        Me.gNuovoFiglio.Size = New System.Drawing.Size(470, 136)
        Me.gNuovoFiglio.TabIndex = 2
        Me.gNuovoFiglio.Text = "Nuovo Figlio"
        '
        'btnCancella
        '
        Me.btnCancella.Enabled = False
        Me.btnCancella.Location = New System.Drawing.Point(330, 96)
        Me.btnCancella.Name = "btnCancella"
        Me.btnCancella.Size = New System.Drawing.Size(112, 23)
        Me.btnCancella.TabIndex = 97
        Me.btnCancella.Text = "Cancella - F9"
        Me.btnCancella.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnModifica
        '
        Me.btnModifica.Enabled = False
        Me.btnModifica.Location = New System.Drawing.Point(177, 96)
        Me.btnModifica.Name = "btnModifica"
        Me.btnModifica.Size = New System.Drawing.Size(112, 23)
        Me.btnModifica.TabIndex = 92
        Me.btnModifica.Text = "Modifica - F8"
        Me.btnModifica.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnAggiungiFiglio
        '
        Me.btnAggiungiFiglio.Location = New System.Drawing.Point(22, 96)
        Me.btnAggiungiFiglio.Name = "btnAggiungiFiglio"
        Me.btnAggiungiFiglio.Size = New System.Drawing.Size(112, 23)
        Me.btnAggiungiFiglio.TabIndex = 5
        Me.btnAggiungiFiglio.Text = "Aggiungi - F7"
        Me.btnAggiungiFiglio.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'edCostoFiglio
        '
        Me.edCostoFiglio.BackColor = System.Drawing.Color.Yellow
        Me.edCostoFiglio.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edCostoFiglio.DecimalDigits = 2
        Me.edCostoFiglio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edCostoFiglio.Location = New System.Drawing.Point(80, 59)
        Me.edCostoFiglio.Name = "edCostoFiglio"
        Me.edCostoFiglio.Size = New System.Drawing.Size(134, 20)
        Me.edCostoFiglio.TabIndex = 1
        Me.edCostoFiglio.Text = "0,00"
        Me.edCostoFiglio.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(19, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 91
        Me.Label2.Text = "Costo:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edDescrizioneFiglio
        '
        Me.edDescrizioneFiglio.BackColor = System.Drawing.Color.Yellow
        Me.edDescrizioneFiglio.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.edDescrizioneFiglio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edDescrizioneFiglio.Location = New System.Drawing.Point(80, 30)
        Me.edDescrizioneFiglio.MaxLength = 100
        Me.edDescrizioneFiglio.Name = "edDescrizioneFiglio"
        Me.edDescrizioneFiglio.Size = New System.Drawing.Size(361, 20)
        Me.edDescrizioneFiglio.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(19, 34)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(57, 13)
        Me.Label6.TabIndex = 89
        Me.Label6.Text = "Descriz.:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(247, 63)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 13)
        Me.Label7.TabIndex = 87
        Me.Label7.Text = "Prezzo:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edPrezzoFiglio
        '
        Me.edPrezzoFiglio.BackColor = System.Drawing.Color.Yellow
        Me.edPrezzoFiglio.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edPrezzoFiglio.DecimalDigits = 2
        Me.edPrezzoFiglio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edPrezzoFiglio.Location = New System.Drawing.Point(310, 59)
        Me.edPrezzoFiglio.Name = "edPrezzoFiglio"
        Me.edPrezzoFiglio.Size = New System.Drawing.Size(131, 20)
        Me.edPrezzoFiglio.TabIndex = 2
        Me.edPrezzoFiglio.Text = "0,00"
        Me.edPrezzoFiglio.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'gFigli
        '
        Me.gFigli.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gFigli.BackColor = System.Drawing.Color.Transparent
        Me.gFigli.Controls.Add(Me.gridFigli)
        Me.gFigli.Location = New System.Drawing.Point(15, 132)
        Me.gFigli.Name = "gFigli"
        Me.gFigli.Size = New System.Drawing.Size(470, 153)
        Me.gFigli.TabIndex = 1
        Me.gFigli.Text = " Articoli Figli"
        '
        'gridFigli
        '
        Me.gridFigli.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridFigli.BoundMode = Janus.Windows.GridEX.BoundMode.Unbound
        Me.gridFigli.ColumnAutoResize = True
        Me.gridFigli.DefaultAlphaMode = Janus.Windows.GridEX.AlphaMode.Enable
        gridFigli_DesignTimeLayout.LayoutString = resources.GetString("gridFigli_DesignTimeLayout.LayoutString")
        Me.gridFigli.DesignTimeLayout = gridFigli_DesignTimeLayout
        Me.gridFigli.EmptyRows = True
        Me.gridFigli.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gridFigli.GroupByBoxVisible = False
        Me.gridFigli.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.gridFigli.Location = New System.Drawing.Point(6, 19)
        Me.gridFigli.Name = "gridFigli"
        Me.gridFigli.Size = New System.Drawing.Size(458, 128)
        Me.gridFigli.TabIndex = 0
        Me.gridFigli.TotalRow = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gridFigli.TotalRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[True]
        Me.gridFigli.TotalRowPosition = Janus.Windows.GridEX.TotalRowPosition.BottomFixed
        '
        'gArticolo
        '
        Me.gArticolo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gArticolo.BackColor = System.Drawing.Color.Transparent
        Me.gArticolo.Controls.Add(Me.edPrezzo)
        Me.gArticolo.Controls.Add(Me.edColore)
        Me.gArticolo.Controls.Add(Me.edTaglia)
        Me.gArticolo.Controls.Add(Me.edArticolo)
        Me.gArticolo.Controls.Add(Me.edCosto)
        Me.gArticolo.Controls.Add(Me.Label11)
        Me.gArticolo.Controls.Add(Me.edDescrizione)
        Me.gArticolo.Controls.Add(Me.Label3)
        Me.gArticolo.Controls.Add(Me.Label1)
        Me.gArticolo.Controls.Add(Me.chkContinuativo)
        Me.gArticolo.Controls.Add(Me.Label9)
        Me.gArticolo.Controls.Add(Me.Label8)
        Me.gArticolo.Controls.Add(Me.Label15)
        Me.gArticolo.Location = New System.Drawing.Point(15, 9)
        Me.gArticolo.Name = "gArticolo"
        Me.gArticolo.Size = New System.Drawing.Size(470, 118)
        Me.gArticolo.TabIndex = 0
        Me.gArticolo.Text = "Articolo Padre"
        '
        'edPrezzo
        '
        Me.edPrezzo.BackColor = System.Drawing.Color.White
        Me.edPrezzo.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edPrezzo.DecimalDigits = 2
        Me.edPrezzo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edPrezzo.Location = New System.Drawing.Point(215, 52)
        Me.edPrezzo.Name = "edPrezzo"
        Me.edPrezzo.ReadOnly = True
        Me.edPrezzo.Size = New System.Drawing.Size(87, 20)
        Me.edPrezzo.TabIndex = 1
        Me.edPrezzo.TabStop = False
        Me.edPrezzo.Text = "0,00"
        Me.edPrezzo.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'edColore
        '
        Me.edColore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edColore.Location = New System.Drawing.Point(354, 19)
        Me.edColore.Name = "edColore"
        Me.edColore.ReadOnly = True
        Me.edColore.Size = New System.Drawing.Size(87, 20)
        Me.edColore.TabIndex = 121
        Me.edColore.TabStop = False
        '
        'edTaglia
        '
        Me.edTaglia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edTaglia.Location = New System.Drawing.Point(215, 19)
        Me.edTaglia.Name = "edTaglia"
        Me.edTaglia.ReadOnly = True
        Me.edTaglia.Size = New System.Drawing.Size(87, 20)
        Me.edTaglia.TabIndex = 120
        Me.edTaglia.TabStop = False
        '
        'edArticolo
        '
        Me.edArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edArticolo.Location = New System.Drawing.Point(75, 19)
        Me.edArticolo.Name = "edArticolo"
        Me.edArticolo.ReadOnly = True
        Me.edArticolo.Size = New System.Drawing.Size(87, 20)
        Me.edArticolo.TabIndex = 119
        Me.edArticolo.TabStop = False
        '
        'edCosto
        '
        Me.edCosto.BackColor = System.Drawing.Color.White
        Me.edCosto.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edCosto.DecimalDigits = 2
        Me.edCosto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edCosto.Location = New System.Drawing.Point(75, 52)
        Me.edCosto.Name = "edCosto"
        Me.edCosto.ReadOnly = True
        Me.edCosto.Size = New System.Drawing.Size(87, 20)
        Me.edCosto.TabIndex = 84
        Me.edCosto.TabStop = False
        Me.edCosto.Text = "0,00"
        Me.edCosto.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(21, 56)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(55, 13)
        Me.Label11.TabIndex = 85
        Me.Label11.Text = "Costo:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edDescrizione
        '
        Me.edDescrizione.BackColor = System.Drawing.Color.White
        Me.edDescrizione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edDescrizione.Location = New System.Drawing.Point(75, 84)
        Me.edDescrizione.MaxLength = 100
        Me.edDescrizione.Name = "edDescrizione"
        Me.edDescrizione.ReadOnly = True
        Me.edDescrizione.Size = New System.Drawing.Size(366, 20)
        Me.edDescrizione.TabIndex = 82
        Me.edDescrizione.TabStop = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(21, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 13)
        Me.Label3.TabIndex = 83
        Me.Label3.Text = "Descriz.:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(21, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Articolo:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkContinuativo
        '
        Me.chkContinuativo.BackColor = System.Drawing.Color.Transparent
        Me.chkContinuativo.Enabled = False
        Me.chkContinuativo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkContinuativo.ForeColor = System.Drawing.Color.Black
        Me.chkContinuativo.Location = New System.Drawing.Point(329, 49)
        Me.chkContinuativo.Name = "chkContinuativo"
        Me.chkContinuativo.Size = New System.Drawing.Size(104, 20)
        Me.chkContinuativo.TabIndex = 4
        Me.chkContinuativo.TabStop = False
        Me.chkContinuativo.Text = "Continuativo"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(309, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(47, 13)
        Me.Label9.TabIndex = 57
        Me.Label9.Text = "Colore:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(168, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 13)
        Me.Label8.TabIndex = 55
        Me.Label8.Text = "Taglia:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(168, 56)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(49, 13)
        Me.Label15.TabIndex = 59
        Me.Label15.Text = "Prezzo:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = Global.DorvoRio.My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(289, 439)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(94, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "Salva - F10"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.Image = Global.DorvoRio.My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(389, 439)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(94, 23)
        Me.btnAnnulla.TabIndex = 1
        Me.btnAnnulla.Text = "Annulla - F4"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'frmGestioneFigli
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(509, 478)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiPanel0)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGestioneFigli"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "GESTIONE ARTICOLI FIGLI"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanel0.ResumeLayout(False)
        Me.uiPanel0Container.ResumeLayout(False)
        CType(Me.gNuovoFiglio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gNuovoFiglio.ResumeLayout(False)
        Me.gNuovoFiglio.PerformLayout()
        CType(Me.gFigli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gFigli.ResumeLayout(False)
        CType(Me.gridFigli, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gArticolo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gArticolo.ResumeLayout(False)
        Me.gArticolo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiPanel0 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel0Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents gArticolo As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkContinuativo As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents edPrezzo As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents gFigli As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents gridFigli As Janus.Windows.GridEX.GridEX
    Friend WithEvents edDescrizione As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents edCosto As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents gNuovoFiglio As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents edColore As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents edTaglia As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents edArticolo As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents edCostoFiglio As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents edDescrizioneFiglio As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents edPrezzoFiglio As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents btnAggiungiFiglio As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnModifica As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnCancella As Janus.Windows.EditControls.UIButton
End Class
