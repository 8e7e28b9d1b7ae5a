<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class viewOrdini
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
        Dim gridRighe_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(viewOrdini))
        Dim gridTestate_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.btnSalvaToSQL = New Janus.Windows.EditControls.UIButton()
        Me.gbRigheORD = New Janus.Windows.EditControls.UIGroupBox()
        Me.gridRighe = New Janus.Windows.GridEX.GridEX()
        Me.LblNrArticoli = New System.Windows.Forms.Label()
        Me.gbTestateORD = New Janus.Windows.EditControls.UIGroupBox()
        Me.gridTestate = New Janus.Windows.GridEX.GridEX()
        Me.LblNrOrdini = New System.Windows.Forms.Label()
        Me.LeggiTutto = New Janus.Windows.UI.CommandBars.UICommand("LeggiTutto")
        Me.CaricaTabelle = New Janus.Windows.UI.CommandBars.UICommand("CaricaTabelle")
        Me.LeggiFile1 = New Janus.Windows.UI.CommandBars.UICommand("LeggiTutto")
        Me.Separator1 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.CaricaTabelle1 = New Janus.Windows.UI.CommandBars.UICommand("CaricaTabelle")
        Me.btnEsci = New Janus.Windows.EditControls.UIButton()
        Me.LeggiFile = New Janus.Windows.UI.CommandBars.UICommand("LeggiFile")
        Me.LeggiFile2 = New Janus.Windows.UI.CommandBars.UICommand("LeggiFile")
        Me.Separator2 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Esci = New Janus.Windows.UI.CommandBars.UICommand("Esci")
        Me.Importa = New Janus.Windows.UI.CommandBars.UICommand("Importa")
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CancellaFile = New Janus.Windows.UI.CommandBars.UICommand("CancellaFile")
        Me.Separator3 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.CancellaFile1 = New Janus.Windows.UI.CommandBars.UICommand("CancellaFile")
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton()
        Me.Annulla = New Janus.Windows.UI.CommandBars.UICommand("Annulla")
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
        CType(Me.gbRigheORD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbRigheORD.SuspendLayout()
        CType(Me.gridRighe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gbTestateORD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTestateORD.SuspendLayout()
        CType(Me.gridTestate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdViewManager
        '
        Me.cmdViewManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.LeggiTutto, Me.CaricaTabelle, Me.LeggiFile, Me.Esci, Me.Importa, Me.CancellaFile, Me.Annulla})
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.DefaultPanelSettings.ActiveCaptionMode = Janus.Windows.UI.Dock.ActiveCaptionMode.Always
        Me.UiPanelManager1.DefaultPanelSettings.AutoHideButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.CaptionDoubleClickAction = Janus.Windows.UI.Dock.CaptionDoubleClickAction.FloatingAndAutoHide
        Me.UiPanelManager1.DefaultPanelSettings.CaptionStyle = Janus.Windows.UI.Dock.PanelCaptionStyle.Collapsed
        Me.UiPanelManager1.DefaultPanelSettings.CloseButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.FlatBorderless
        Me.uiPanelProva.Id = New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelProva)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(778, 385), True)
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
        Me.cmdViewMain.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.LeggiFile1, Me.Separator1, Me.CaricaTabelle1, Me.Separator2, Me.LeggiFile2, Me.Separator3, Me.CancellaFile1})
        Me.cmdViewMain.Size = New System.Drawing.Size(784, 28)
        '
        'uiPanelProva
        '
        Me.uiPanelProva.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.uiPanelProva.Location = New System.Drawing.Point(3, 31)
        Me.uiPanelProva.Size = New System.Drawing.Size(778, 385)
        Me.uiPanelProva.Text = "Ordini"
        '
        'uiPanelProvaContainer
        '
        Me.uiPanelProvaContainer.Controls.Add(Me.btnAnnulla)
        Me.uiPanelProvaContainer.Controls.Add(Me.Label3)
        Me.uiPanelProvaContainer.Controls.Add(Me.Label2)
        Me.uiPanelProvaContainer.Controls.Add(Me.Label1)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnEsci)
        Me.uiPanelProvaContainer.Controls.Add(Me.gbRigheORD)
        Me.uiPanelProvaContainer.Controls.Add(Me.gbTestateORD)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnSalvaToSQL)
        Me.uiPanelProvaContainer.Size = New System.Drawing.Size(776, 361)
        '
        'btnSalvaToSQL
        '
        Me.btnSalvaToSQL.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalvaToSQL.Image = My.Resources.Resources.bottone_ok_24
        Me.btnSalvaToSQL.Location = New System.Drawing.Point(461, 332)
        Me.btnSalvaToSQL.Name = "btnSalvaToSQL"
        Me.btnSalvaToSQL.Size = New System.Drawing.Size(96, 23)
        Me.btnSalvaToSQL.TabIndex = 0
        Me.btnSalvaToSQL.Text = "Importa - F10"
        Me.btnSalvaToSQL.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        '
        'gbRigheORD
        '
        Me.gbRigheORD.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbRigheORD.BackColor = System.Drawing.Color.Transparent
        Me.gbRigheORD.Controls.Add(Me.gridRighe)
        Me.gbRigheORD.Controls.Add(Me.LblNrArticoli)
        Me.gbRigheORD.Location = New System.Drawing.Point(539, 2)
        Me.gbRigheORD.Name = "gbRigheORD"
        Me.gbRigheORD.Size = New System.Drawing.Size(232, 324)
        Me.gbRigheORD.TabIndex = 39
        Me.gbRigheORD.Text = "Righe Ordine"
        '
        'gridRighe
        '
        Me.gridRighe.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridRighe.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.gridRighe.ColumnAutoResize = True
        gridRighe_DesignTimeLayout.LayoutString = resources.GetString("gridRighe_DesignTimeLayout.LayoutString")
        Me.gridRighe.DesignTimeLayout = gridRighe_DesignTimeLayout
        Me.gridRighe.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gridRighe.GroupByBoxVisible = False
        Me.gridRighe.GroupMode = Janus.Windows.GridEX.GroupMode.Collapsed
        Me.gridRighe.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
        Me.gridRighe.Location = New System.Drawing.Point(6, 20)
        Me.gridRighe.Name = "gridRighe"
        Me.gridRighe.Size = New System.Drawing.Size(220, 276)
        Me.gridRighe.TabIndex = 0
        Me.gridRighe.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'LblNrArticoli
        '
        Me.LblNrArticoli.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LblNrArticoli.BackColor = System.Drawing.Color.Transparent
        Me.LblNrArticoli.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblNrArticoli.Location = New System.Drawing.Point(9, 301)
        Me.LblNrArticoli.Name = "LblNrArticoli"
        Me.LblNrArticoli.Size = New System.Drawing.Size(130, 18)
        Me.LblNrArticoli.TabIndex = 45
        Me.LblNrArticoli.Text = "N. Righe: "
        '
        'gbTestateORD
        '
        Me.gbTestateORD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbTestateORD.BackColor = System.Drawing.Color.Transparent
        Me.gbTestateORD.Controls.Add(Me.gridTestate)
        Me.gbTestateORD.Controls.Add(Me.LblNrOrdini)
        Me.gbTestateORD.Location = New System.Drawing.Point(6, 2)
        Me.gbTestateORD.Name = "gbTestateORD"
        Me.gbTestateORD.Size = New System.Drawing.Size(527, 324)
        Me.gbTestateORD.TabIndex = 38
        Me.gbTestateORD.Text = "Testate Ordini"
        '
        'gridTestate
        '
        Me.gridTestate.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridTestate.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.gridTestate.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
        Me.gridTestate.ColumnAutoResize = True
        gridTestate_DesignTimeLayout.LayoutString = resources.GetString("gridTestate_DesignTimeLayout.LayoutString")
        Me.gridTestate.DesignTimeLayout = gridTestate_DesignTimeLayout
        Me.gridTestate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gridTestate.GroupByBoxVisible = False
        Me.gridTestate.HideSelection = Janus.Windows.GridEX.HideSelection.HighlightInactive
        Me.gridTestate.Location = New System.Drawing.Point(7, 20)
        Me.gridTestate.Name = "gridTestate"
        Me.gridTestate.SelectedFormatStyle.BackColor = System.Drawing.Color.Empty
        Me.gridTestate.SelectedFormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
        Me.gridTestate.Size = New System.Drawing.Size(514, 276)
        Me.gridTestate.TabIndex = 0
        Me.gridTestate.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'LblNrOrdini
        '
        Me.LblNrOrdini.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LblNrOrdini.BackColor = System.Drawing.Color.Transparent
        Me.LblNrOrdini.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblNrOrdini.Location = New System.Drawing.Point(8, 301)
        Me.LblNrOrdini.Name = "LblNrOrdini"
        Me.LblNrOrdini.Size = New System.Drawing.Size(130, 18)
        Me.LblNrOrdini.TabIndex = 44
        Me.LblNrOrdini.Text = "N. Ordini:"
        '
        'LeggiTutto
        '
        Me.LeggiTutto.Key = "LeggiTutto"
        Me.LeggiTutto.Name = "LeggiTutto"
        Me.LeggiTutto.Text = "Tutti i Files"
        '
        'CaricaTabelle
        '
        Me.CaricaTabelle.Key = "CaricaTabelle"
        Me.CaricaTabelle.Name = "CaricaTabelle"
        Me.CaricaTabelle.Shortcut = System.Windows.Forms.Shortcut.F3
        Me.CaricaTabelle.Text = "Carica Tabelle"
        '
        'LeggiFile1
        '
        Me.LeggiFile1.Key = "LeggiTutto"
        Me.LeggiFile1.Name = "LeggiFile1"
        Me.LeggiFile1.Visible = Janus.Windows.UI.InheritableBoolean.[False]
        '
        'Separator1
        '
        Me.Separator1.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator1.Key = "Separator"
        Me.Separator1.Name = "Separator1"
        '
        'CaricaTabelle1
        '
        Me.CaricaTabelle1.Key = "CaricaTabelle"
        Me.CaricaTabelle1.Name = "CaricaTabelle1"
        '
        'btnEsci
        '
        Me.btnEsci.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEsci.Image = My.Resources.Resources.button_cancel_24
        Me.btnEsci.Location = New System.Drawing.Point(665, 332)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(96, 23)
        Me.btnEsci.TabIndex = 2
        Me.btnEsci.Text = "Esci - F4"
        Me.btnEsci.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        '
        'LeggiFile
        '
        Me.LeggiFile.Key = "LeggiFile"
        Me.LeggiFile.Name = "LeggiFile"
        Me.LeggiFile.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.LeggiFile.Text = "Seleziona Files"
        '
        'LeggiFile2
        '
        Me.LeggiFile2.Key = "LeggiFile"
        Me.LeggiFile2.Name = "LeggiFile2"
        '
        'Separator2
        '
        Me.Separator2.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator2.Key = "Separator"
        Me.Separator2.Name = "Separator2"
        '
        'Esci
        '
        Me.Esci.Key = "Esci"
        Me.Esci.Name = "Esci"
        Me.Esci.Shortcut = System.Windows.Forms.Shortcut.F4
        Me.Esci.Text = "Esci - F4"
        '
        'Importa
        '
        Me.Importa.Key = "Importa"
        Me.Importa.Name = "Importa"
        Me.Importa.Shortcut = System.Windows.Forms.Shortcut.F10
        Me.Importa.Text = "Importa - F10"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(132, 334)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(121, 19)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "STAG. NON CORRENTE"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Red
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(6, 334)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(121, 19)
        Me.Label2.TabIndex = 47
        Me.Label2.Text = "SALVATAGGIO NON OK"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.ForeColor = System.Drawing.Color.Gray
        Me.Label3.Location = New System.Drawing.Point(258, 334)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(121, 19)
        Me.Label3.TabIndex = 48
        Me.Label3.Text = "GIA' IMPORTATO"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CancellaFile
        '
        Me.CancellaFile.Key = "CancellaFile"
        Me.CancellaFile.Name = "CancellaFile"
        Me.CancellaFile.Shortcut = System.Windows.Forms.Shortcut.F2
        Me.CancellaFile.Text = "Cancella Files"
        '
        'Separator3
        '
        Me.Separator3.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator3.Key = "Separator"
        Me.Separator3.Name = "Separator3"
        '
        'CancellaFile1
        '
        Me.CancellaFile1.Key = "CancellaFile"
        Me.CancellaFile1.Name = "CancellaFile1"
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.Image = My.Resources.Resources.Esci_24
        Me.btnAnnulla.Location = New System.Drawing.Point(564, 332)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(94, 23)
        Me.btnAnnulla.TabIndex = 1
        Me.btnAnnulla.Text = "Annulla - F11"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        '
        'Annulla
        '
        Me.Annulla.Key = "Annulla"
        Me.Annulla.Name = "Annulla"
        Me.Annulla.Shortcut = System.Windows.Forms.Shortcut.F11
        Me.Annulla.Text = "F11 - Annulla"
        '
        'viewOrdini
        '
        Me.Name = "viewOrdini"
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
        CType(Me.gbRigheORD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbRigheORD.ResumeLayout(False)
        CType(Me.gridRighe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gbTestateORD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTestateORD.ResumeLayout(False)
        CType(Me.gridTestate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnSalvaToSQL As Janus.Windows.EditControls.UIButton
    Friend WithEvents gbRigheORD As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents gridRighe As Janus.Windows.GridEX.GridEX
    Friend WithEvents gbTestateORD As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents gridTestate As Janus.Windows.GridEX.GridEX
    Friend WithEvents LeggiTutto As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents CaricaTabelle As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents LeggiFile1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents CaricaTabelle1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents btnEsci As Janus.Windows.EditControls.UIButton
    Friend WithEvents LblNrArticoli As System.Windows.Forms.Label
    Friend WithEvents LblNrOrdini As System.Windows.Forms.Label
    Friend WithEvents LeggiFile As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents LeggiFile2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Esci As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Importa As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CancellaFile As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents CancellaFile1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents Annulla As Janus.Windows.UI.CommandBars.UICommand
End Class
