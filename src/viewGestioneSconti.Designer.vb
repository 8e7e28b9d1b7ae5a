<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class viewGestioneSconti
    Inherits viewBase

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
        Me.components = New System.ComponentModel.Container
        Dim grdArticoli_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(viewGestioneSconti))
        Me.btnEsci = New Janus.Windows.EditControls.UIButton
        Me.grdArticoli = New Janus.Windows.GridEX.GridEX
        Me.ArticoloBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DSArticoli = New DorvoRio.DSArticoli
        Me.btnSalva = New Janus.Windows.EditControls.UIButton
        Me.Prezzo1 = New Janus.Windows.EditControls.UICheckBox
        Me.Prezzo2 = New Janus.Windows.EditControls.UICheckBox
        Me.Prezzo3 = New Janus.Windows.EditControls.UICheckBox
        Me.Prezzo4 = New Janus.Windows.EditControls.UICheckBox
        Me.Prezzo5 = New Janus.Windows.EditControls.UICheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ArticoloTableAdapter = New DorvoRio.DSArticoliTableAdapters.ArticoloTableAdapter
        Me.FilterEditor1 = New Janus.Windows.FilterEditor.FilterEditor
        Me.gbSconti = New Janus.Windows.EditControls.UIGroupBox
        Me.Valore = New Janus.Windows.GridEX.EditControls.EditBox
        Me.gbArticoli = New Janus.Windows.EditControls.UIGroupBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Applica = New Janus.Windows.UI.CommandBars.UICommand("Applica")
        Me.Esci = New Janus.Windows.UI.CommandBars.UICommand("Esci")
        Me.chkVisualizzaPercentuale = New Janus.Windows.EditControls.UICheckBox
        Me.btnAggiorna = New Janus.Windows.EditControls.UIButton
        Me.cmdFilePromo = New Janus.Windows.UI.CommandBars.UICommand("cmdFilePromo")
        Me.cmdFilePromo1 = New Janus.Windows.UI.CommandBars.UICommand("cmdFilePromo")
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
        CType(Me.grdArticoli, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArticoloBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DSArticoli, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gbSconti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSconti.SuspendLayout()
        CType(Me.gbArticoli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbArticoli.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdViewManager
        '
        Me.cmdViewManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.Applica, Me.Esci, Me.cmdFilePromo})
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.DefaultPanelSettings.ActiveCaptionMode = Janus.Windows.UI.Dock.ActiveCaptionMode.WhenVisible
        Me.UiPanelManager1.DefaultPanelSettings.AutoHideButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.CaptionDoubleClickAction = Janus.Windows.UI.Dock.CaptionDoubleClickAction.DockHide
        Me.UiPanelManager1.DefaultPanelSettings.CaptionStyle = Janus.Windows.UI.Dock.PanelCaptionStyle.VisualStudio2005
        Me.UiPanelManager1.DefaultPanelSettings.CloseButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormatting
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
        Me.cmdViewMain.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.cmdFilePromo1})
        Me.cmdViewMain.LockCommandBar = Janus.Windows.UI.InheritableBoolean.True
        Me.cmdViewMain.Size = New System.Drawing.Size(784, 28)
        '
        'uiPanelProva
        '
        Me.uiPanelProva.Location = New System.Drawing.Point(3, 31)
        Me.uiPanelProva.Size = New System.Drawing.Size(778, 385)
        Me.uiPanelProva.Text = "Articoli"
        '
        'uiPanelProvaContainer
        '
        Me.uiPanelProvaContainer.Controls.Add(Me.btnAggiorna)
        Me.uiPanelProvaContainer.Controls.Add(Me.chkVisualizzaPercentuale)
        Me.uiPanelProvaContainer.Controls.Add(Me.gbArticoli)
        Me.uiPanelProvaContainer.Controls.Add(Me.gbSconti)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnSalva)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnEsci)
        Me.uiPanelProvaContainer.Size = New System.Drawing.Size(776, 361)
        '
        'btnEsci
        '
        Me.btnEsci.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEsci.Image = My.Resources.Resources.button_cancel_24
        Me.btnEsci.Location = New System.Drawing.Point(665, 331)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(102, 23)
        Me.btnEsci.TabIndex = 0
        Me.btnEsci.Text = "Esci - F4"
        Me.btnEsci.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'grdArticoli
        '
        Me.grdArticoli.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Trasc" & _
            "ina qui l'intestazione di una colonna per raggruppare per la colonna</GroupByBox" & _
            "Info></LocalizableData>"
        Me.grdArticoli.ColumnAutoResize = True
        Me.grdArticoli.ColumnAutoSizeMode = Janus.Windows.GridEX.ColumnAutoSizeMode.DataAndHeader
        Me.grdArticoli.DataSource = Me.ArticoloBindingSource
        grdArticoli_DesignTimeLayout.LayoutString = resources.GetString("grdArticoli_DesignTimeLayout.LayoutString")
        Me.grdArticoli.DesignTimeLayout = grdArticoli_DesignTimeLayout
        Me.grdArticoli.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdArticoli.FilterRowButtonStyle = Janus.Windows.GridEX.FilterRowButtonStyle.ConditionOperatorDropDown
        Me.grdArticoli.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.grdArticoli.HideSelection = Janus.Windows.GridEX.HideSelection.HighlightInactive
        Me.grdArticoli.Location = New System.Drawing.Point(3, 53)
        Me.grdArticoli.Name = "grdArticoli"
        Me.grdArticoli.SelectedInactiveFormatStyle.BackColor = System.Drawing.Color.Yellow
        Me.grdArticoli.Size = New System.Drawing.Size(755, 181)
        Me.grdArticoli.TabIndex = 32
        Me.grdArticoli.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'ArticoloBindingSource
        '
        Me.ArticoloBindingSource.DataMember = "Articolo"
        Me.ArticoloBindingSource.DataSource = Me.DSArticoli
        '
        'DSArticoli
        '
        Me.DSArticoli.DataSetName = "DSArticoli"
        Me.DSArticoli.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'btnSalva
        '
        Me.btnSalva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalva.Image = My.Resources.Resources.bottone_ok_24
        Me.btnSalva.Location = New System.Drawing.Point(557, 331)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Size = New System.Drawing.Size(102, 23)
        Me.btnSalva.TabIndex = 33
        Me.btnSalva.Text = "Applica - F10"
        Me.btnSalva.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'Prezzo1
        '
        Me.Prezzo1.BackColor = System.Drawing.Color.Transparent
        Me.Prezzo1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prezzo1.Location = New System.Drawing.Point(287, 22)
        Me.Prezzo1.Name = "Prezzo1"
        Me.Prezzo1.Size = New System.Drawing.Size(64, 23)
        Me.Prezzo1.TabIndex = 34
        Me.Prezzo1.Text = "Prezzo 1"
        Me.Prezzo1.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'Prezzo2
        '
        Me.Prezzo2.BackColor = System.Drawing.Color.Transparent
        Me.Prezzo2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prezzo2.Location = New System.Drawing.Point(357, 22)
        Me.Prezzo2.Name = "Prezzo2"
        Me.Prezzo2.Size = New System.Drawing.Size(64, 23)
        Me.Prezzo2.TabIndex = 35
        Me.Prezzo2.Text = "Prezzo 2"
        Me.Prezzo2.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'Prezzo3
        '
        Me.Prezzo3.BackColor = System.Drawing.Color.Transparent
        Me.Prezzo3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prezzo3.Location = New System.Drawing.Point(427, 22)
        Me.Prezzo3.Name = "Prezzo3"
        Me.Prezzo3.Size = New System.Drawing.Size(64, 23)
        Me.Prezzo3.TabIndex = 36
        Me.Prezzo3.Text = "Prezzo 3"
        Me.Prezzo3.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'Prezzo4
        '
        Me.Prezzo4.BackColor = System.Drawing.Color.Transparent
        Me.Prezzo4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prezzo4.Location = New System.Drawing.Point(497, 22)
        Me.Prezzo4.Name = "Prezzo4"
        Me.Prezzo4.Size = New System.Drawing.Size(64, 23)
        Me.Prezzo4.TabIndex = 37
        Me.Prezzo4.Text = "Prezzo 4"
        Me.Prezzo4.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'Prezzo5
        '
        Me.Prezzo5.BackColor = System.Drawing.Color.Transparent
        Me.Prezzo5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prezzo5.Location = New System.Drawing.Point(567, 22)
        Me.Prezzo5.Name = "Prezzo5"
        Me.Prezzo5.Size = New System.Drawing.Size(64, 23)
        Me.Prezzo5.TabIndex = 38
        Me.Prezzo5.Text = "Prezzo 5"
        Me.Prezzo5.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(125, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "Valore"
        '
        'ArticoloTableAdapter
        '
        Me.ArticoloTableAdapter.ClearBeforeFill = True
        '
        'FilterEditor1
        '
        Me.FilterEditor1.AutoApply = True
        Me.FilterEditor1.AutomaticHeightResize = True
        Me.FilterEditor1.BackColor = System.Drawing.Color.Transparent
        Me.FilterEditor1.BuiltInTextsData = resources.GetString("FilterEditor1.BuiltInTextsData")
        Me.FilterEditor1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FilterEditor1.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.Control
        Me.FilterEditor1.Location = New System.Drawing.Point(3, 3)
        Me.FilterEditor1.MinSize = New System.Drawing.Size(16, 44)
        Me.FilterEditor1.Name = "FilterEditor1"
        Me.FilterEditor1.ScrollMode = Janus.Windows.UI.Dock.ScrollMode.Both
        Me.FilterEditor1.ScrollStep = 15
        Me.FilterEditor1.Size = New System.Drawing.Size(755, 44)
        Me.FilterEditor1.SourceControl = Me.grdArticoli
        Me.FilterEditor1.VisualStyle = Janus.Windows.Common.VisualStyle.Office2007
        '
        'gbSconti
        '
        Me.gbSconti.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbSconti.BackColor = System.Drawing.Color.Transparent
        Me.gbSconti.Controls.Add(Me.Valore)
        Me.gbSconti.Controls.Add(Me.Prezzo1)
        Me.gbSconti.Controls.Add(Me.Label1)
        Me.gbSconti.Controls.Add(Me.Prezzo2)
        Me.gbSconti.Controls.Add(Me.Prezzo3)
        Me.gbSconti.Controls.Add(Me.Prezzo5)
        Me.gbSconti.Controls.Add(Me.Prezzo4)
        Me.gbSconti.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbSconti.FrameStyle = Janus.Windows.EditControls.FrameStyle.None
        Me.gbSconti.Location = New System.Drawing.Point(6, 12)
        Me.gbSconti.Name = "gbSconti"
        Me.gbSconti.Size = New System.Drawing.Size(761, 61)
        Me.gbSconti.TabIndex = 41
        Me.gbSconti.Text = " - Imposta il valore di vendita per le varie fasce sconto:"
        Me.gbSconti.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        '
        'Valore
        '
        Me.Valore.Location = New System.Drawing.Point(168, 22)
        Me.Valore.Name = "Valore"
        Me.Valore.Size = New System.Drawing.Size(100, 21)
        Me.Valore.TabIndex = 41
        Me.Valore.Text = "0"
        Me.Valore.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        '
        'gbArticoli
        '
        Me.gbArticoli.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbArticoli.BackColor = System.Drawing.Color.Transparent
        Me.gbArticoli.Controls.Add(Me.TableLayoutPanel1)
        Me.gbArticoli.FrameStyle = Janus.Windows.EditControls.FrameStyle.None
        Me.gbArticoli.Location = New System.Drawing.Point(6, 68)
        Me.gbArticoli.Name = "gbArticoli"
        Me.gbArticoli.Size = New System.Drawing.Size(761, 257)
        Me.gbArticoli.TabIndex = 42
        Me.gbArticoli.Text = "- Seleziona la tipologia di articoli:"
        Me.gbArticoli.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.FilterEditor1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.grdArticoli, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 17)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(761, 237)
        Me.TableLayoutPanel1.TabIndex = 33
        '
        'Applica
        '
        Me.Applica.Key = "Applica"
        Me.Applica.Name = "Applica"
        Me.Applica.Shortcut = System.Windows.Forms.Shortcut.F10
        Me.Applica.Text = "Applica - F10"
        '
        'Esci
        '
        Me.Esci.Key = "Esci"
        Me.Esci.Name = "Esci"
        Me.Esci.Shortcut = System.Windows.Forms.Shortcut.F4
        Me.Esci.Text = "Esci - F4"
        '
        'chkVisualizzaPercentuale
        '
        Me.chkVisualizzaPercentuale.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkVisualizzaPercentuale.BackColor = System.Drawing.Color.Transparent
        Me.chkVisualizzaPercentuale.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkVisualizzaPercentuale.Location = New System.Drawing.Point(6, 331)
        Me.chkVisualizzaPercentuale.Name = "chkVisualizzaPercentuale"
        Me.chkVisualizzaPercentuale.Size = New System.Drawing.Size(279, 23)
        Me.chkVisualizzaPercentuale.TabIndex = 43
        Me.chkVisualizzaPercentuale.Text = "Visualizza anche percentuale di vendita ""assoluta"""
        Me.chkVisualizzaPercentuale.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnAggiorna
        '
        Me.btnAggiorna.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAggiorna.Image = My.Resources.Resources.sync_24
        Me.btnAggiorna.Location = New System.Drawing.Point(290, 331)
        Me.btnAggiorna.Name = "btnAggiorna"
        Me.btnAggiorna.Size = New System.Drawing.Size(102, 23)
        Me.btnAggiorna.TabIndex = 44
        Me.btnAggiorna.Text = "Aggiorna"
        Me.btnAggiorna.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdFilePromo
        '
        Me.cmdFilePromo.Key = "cmdFilePromo"
        Me.cmdFilePromo.Name = "cmdFilePromo"
        Me.cmdFilePromo.Text = "Carica File Promozioni"
        '
        'cmdFilePromo1
        '
        Me.cmdFilePromo1.Key = "cmdFilePromo"
        Me.cmdFilePromo1.Name = "cmdFilePromo1"
        '
        'viewGestioneSconti
        '
        Me.Name = "viewGestioneSconti"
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
        CType(Me.grdArticoli, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArticoloBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DSArticoli, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gbSconti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSconti.ResumeLayout(False)
        Me.gbSconti.PerformLayout()
        CType(Me.gbArticoli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbArticoli.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnEsci As Janus.Windows.EditControls.UIButton
    Friend WithEvents grdArticoli As Janus.Windows.GridEX.GridEX
    Friend WithEvents ArticoloBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DSArticoli As DorvoRio.DSArticoli
    Friend WithEvents ArticoloTableAdapter As DorvoRio.DSArticoliTableAdapters.ArticoloTableAdapter
    Friend WithEvents Prezzo5 As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents Prezzo4 As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents Prezzo3 As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents Prezzo2 As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents Prezzo1 As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents btnSalva As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FilterEditor1 As Janus.Windows.FilterEditor.FilterEditor
    Friend WithEvents gbSconti As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents gbArticoli As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Applica As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Esci As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Valore As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents chkVisualizzaPercentuale As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents btnAggiorna As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdFilePromo As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdFilePromo1 As Janus.Windows.UI.CommandBars.UICommand
End Class
