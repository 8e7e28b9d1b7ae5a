<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class viewVisualizzaPL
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
        Me.components = New System.ComponentModel.Container()
        Dim PackingList_Layout_0 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(viewVisualizzaPL))
        Me.gridPL = New Janus.Windows.GridEX.GridEX()
        Me.LeggiTutto = New Janus.Windows.UI.CommandBars.UICommand("LeggiTutto")
        Me.LeggiFilePL1 = New Janus.Windows.UI.CommandBars.UICommand("LeggiTutto")
        Me.btnEsci = New Janus.Windows.EditControls.UIButton()
        Me.LeggiFile = New Janus.Windows.UI.CommandBars.UICommand("LeggiFile")
        Me.CaricaiFile1 = New Janus.Windows.UI.CommandBars.UICommand("LeggiFile")
        Me.Separator1 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Esci = New Janus.Windows.UI.CommandBars.UICommand("Esci")
        Me.ImpostaStampa = New Janus.Windows.UI.CommandBars.UICommand("ImpostaStampa")
        Me.CancellaFile = New Janus.Windows.UI.CommandBars.UICommand("CancellaFile")
        Me.Separator2 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.CancellaFile1 = New Janus.Windows.UI.CommandBars.UICommand("CancellaFile")
        Me.Annulla = New Janus.Windows.UI.CommandBars.UICommand("Annulla")
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton()
        Me.LblNrPL = New System.Windows.Forms.Label()
        Me.FilterEditor1 = New Janus.Windows.FilterEditor.FilterEditor()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnExpand = New Janus.Windows.EditControls.UIButton()
        Me.btnCollapse = New Janus.Windows.EditControls.UIButton()
        Me.gbPL = New Janus.Windows.EditControls.UIGroupBox()
        Me.btnImpostaStampa = New Janus.Windows.EditControls.UIButton()
        Me.btnStampa = New Janus.Windows.EditControls.UIButton()
        Me.GridEXPrintDocument1 = New Janus.Windows.GridEX.GridEXPrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.Stampa2 = New Janus.Windows.UI.CommandBars.UICommand("Stampa")
        Me.GridEXExporter1 = New Janus.Windows.GridEX.Export.GridEXExporter(Me.components)
        Me.Esporta2 = New Janus.Windows.UI.CommandBars.UICommand("Esporta")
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
        CType(Me.gridPL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.gbPL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbPL.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdViewManager
        '
        Me.cmdViewManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.LeggiTutto, Me.LeggiFile, Me.CancellaFile, Me.ImpostaStampa, Me.Stampa2, Me.Annulla, Me.Esci, Me.Esporta2})
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.DefaultPanelSettings.ActiveCaptionMode = Janus.Windows.UI.Dock.ActiveCaptionMode.Thumbnail
        Me.UiPanelManager1.DefaultPanelSettings.AutoHideButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.CaptionDoubleClickAction = Janus.Windows.UI.Dock.CaptionDoubleClickAction.AutoHide
        Me.UiPanelManager1.DefaultPanelSettings.CaptionStyle = Janus.Windows.UI.Dock.PanelCaptionStyle.VS2005
        Me.UiPanelManager1.DefaultPanelSettings.CloseButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.Window
        Me.uiPanelProva.Id = New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelProva)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), Janus.Windows.UI.Dock.PanelDockStyle.Right, New System.Drawing.Size(778, 385), True)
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
        Me.cmdViewMain.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.LeggiFilePL1, Me.Separator1, Me.CaricaiFile1, Me.Separator2, Me.CancellaFile1})
        Me.cmdViewMain.Size = New System.Drawing.Size(784, 28)
        '
        'uiPanelProva
        '
        Me.uiPanelProva.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.False
        Me.uiPanelProva.Location = New System.Drawing.Point(3, 31)
        Me.uiPanelProva.Padding = New System.Windows.Forms.Padding(3)
        Me.uiPanelProva.Size = New System.Drawing.Size(778, 385)
        Me.uiPanelProva.Text = "Packing List"
        '
        'uiPanelProvaContainer
        '
        Me.uiPanelProvaContainer.Controls.Add(Me.btnStampa)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnImpostaStampa)
        Me.uiPanelProvaContainer.Controls.Add(Me.gbPL)
        Me.uiPanelProvaContainer.Controls.Add(Me.LblNrPL)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnAnnulla)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnEsci)
        Me.uiPanelProvaContainer.Padding = New System.Windows.Forms.Padding(3, 7, 3, 3)
        Me.uiPanelProvaContainer.Size = New System.Drawing.Size(776, 361)
        '
        'gridPL
        '
        Me.gridPL.AllowChildTableGroups = True
        Me.gridPL.BorderStyle = Janus.Windows.GridEX.BorderStyle.Flat
        Me.gridPL.ColumnAutoResize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.gridPL, 3)
        Me.gridPL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridPL.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.gridPL.GroupByBoxVisible = False
        Me.gridPL.GroupMode = Janus.Windows.GridEX.GroupMode.Collapsed
        Me.gridPL.HideSelection = Janus.Windows.GridEX.HideSelection.HighlightInactive
        Me.gridPL.Hierarchical = True
        PackingList_Layout_0.IsCurrentLayout = True
        PackingList_Layout_0.Key = "PackingList"
        PackingList_Layout_0.LayoutString = resources.GetString("gridPL_Layout_0.LayoutString")
        Me.gridPL.Layouts.AddRange(New Janus.Windows.GridEX.GridEXLayout() {PackingList_Layout_0})
        Me.gridPL.Location = New System.Drawing.Point(3, 53)
        Me.gridPL.Name = "gridPL"
        Me.gridPL.RowHeaderFormatStyle.TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
        Me.gridPL.SelectOnExpand = False
        Me.gridPL.Size = New System.Drawing.Size(758, 241)
        Me.gridPL.TabIndex = 9
        Me.gridPL.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'LeggiTutto
        '
        Me.LeggiTutto.Key = "LeggiTutto"
        Me.LeggiTutto.Name = "LeggiTutto"
        Me.LeggiTutto.Text = "Tutti i Files"
        '
        'LeggiFilePL1
        '
        Me.LeggiFilePL1.Key = "LeggiTutto"
        Me.LeggiFilePL1.Name = "LeggiFilePL1"
        Me.LeggiFilePL1.Visible = Janus.Windows.UI.InheritableBoolean.False
        '
        'btnEsci
        '
        Me.btnEsci.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEsci.Image = My.Resources.Resources.button_cancel_24
        Me.btnEsci.Location = New System.Drawing.Point(667, 330)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(94, 23)
        Me.btnEsci.TabIndex = 2
        Me.btnEsci.Text = "Esci - F4"
        Me.btnEsci.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        '
        'LeggiFile
        '
        Me.LeggiFile.Key = "LeggiFile"
        Me.LeggiFile.Name = "LeggiFile"
        Me.LeggiFile.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.LeggiFile.Text = "Seleziona Files "
        '
        'CaricaiFile1
        '
        Me.CaricaiFile1.Key = "LeggiFile"
        Me.CaricaiFile1.Name = "CaricaiFile1"
        '
        'Separator1
        '
        Me.Separator1.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator1.Key = "Separator"
        Me.Separator1.Name = "Separator1"
        '
        'Esci
        '
        Me.Esci.Key = "Esci"
        Me.Esci.Name = "Esci"
        Me.Esci.Shortcut = System.Windows.Forms.Shortcut.F4
        Me.Esci.Text = "Esci - F4"
        '
        'ImpostaStampa
        '
        Me.ImpostaStampa.Key = "ImpostaStampa"
        Me.ImpostaStampa.Name = "ImpostaStampa"
        Me.ImpostaStampa.Shortcut = System.Windows.Forms.Shortcut.F8
        Me.ImpostaStampa.Text = "Imposta - F8"
        '
        'CancellaFile
        '
        Me.CancellaFile.Key = "CancellaFile"
        Me.CancellaFile.Name = "CancellaFile"
        Me.CancellaFile.Shortcut = System.Windows.Forms.Shortcut.F2
        Me.CancellaFile.Text = "Cancella Files"
        '
        'Separator2
        '
        Me.Separator2.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator2.Key = "Separator"
        Me.Separator2.Name = "Separator2"
        '
        'CancellaFile1
        '
        Me.CancellaFile1.Key = "CancellaFile"
        Me.CancellaFile1.Name = "CancellaFile1"
        '
        'Annulla
        '
        Me.Annulla.Key = "Annulla"
        Me.Annulla.Name = "Annulla"
        Me.Annulla.Shortcut = System.Windows.Forms.Shortcut.F5
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.Image = My.Resources.Resources.Esci_24
        Me.btnAnnulla.Location = New System.Drawing.Point(567, 330)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(94, 23)
        Me.btnAnnulla.TabIndex = 49
        Me.btnAnnulla.Text = "Annulla - F11"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        '
        'LblNrPL
        '
        Me.LblNrPL.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LblNrPL.BackColor = System.Drawing.Color.Transparent
        Me.LblNrPL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblNrPL.Location = New System.Drawing.Point(8, 330)
        Me.LblNrPL.Name = "LblNrPL"
        Me.LblNrPL.Size = New System.Drawing.Size(130, 18)
        Me.LblNrPL.TabIndex = 50
        Me.LblNrPL.Text = "N. Packing List:"
        Me.LblNrPL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FilterEditor1
        '
        Me.FilterEditor1.AutoApply = True
        Me.FilterEditor1.AutomaticHeightResize = True
        Me.FilterEditor1.BackColor = System.Drawing.Color.Transparent
        Me.FilterEditor1.BuiltInTextsData = resources.GetString("FilterEditor1.BuiltInTextsData")
        Me.FilterEditor1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FilterEditor1.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormatStyle
        Me.FilterEditor1.Location = New System.Drawing.Point(3, 3)
        Me.FilterEditor1.MinSize = New System.Drawing.Size(16, 44)
        Me.FilterEditor1.Name = "FilterEditor1"
        Me.FilterEditor1.ScrollMode = Janus.Windows.UI.Dock.ScrollMode.Both
        Me.FilterEditor1.ScrollStep = 15
        Me.FilterEditor1.Size = New System.Drawing.Size(708, 44)
        Me.FilterEditor1.SortFieldList = False
        Me.FilterEditor1.SourceControl = Me.gridPL
        Me.FilterEditor1.VisualStyle = Janus.Windows.Common.VisualStyle.Office2007
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnExpand, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnCollapse, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.gridPL, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.FilterEditor1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 17)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(764, 297)
        Me.TableLayoutPanel1.TabIndex = 51
        '
        'btnExpand
        '
        Me.btnExpand.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnExpand.Location = New System.Drawing.Point(743, 16)
        Me.btnExpand.Name = "btnExpand"
        Me.btnExpand.Size = New System.Drawing.Size(17, 17)
        Me.btnExpand.TabIndex = 53
        Me.btnExpand.Text = "+"
        '
        'btnCollapse
        '
        Me.btnCollapse.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCollapse.ButtonStyle = Janus.Windows.EditControls.ButtonStyle.Push
        Me.btnCollapse.Location = New System.Drawing.Point(718, 16)
        Me.btnCollapse.Name = "btnCollapse"
        Me.btnCollapse.Size = New System.Drawing.Size(17, 17)
        Me.btnCollapse.TabIndex = 52
        Me.btnCollapse.Text = "-"
        '
        'gbPL
        '
        Me.gbPL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gbPL.BackColor = System.Drawing.Color.Transparent
        Me.gbPL.Controls.Add(Me.TableLayoutPanel1)
        Me.gbPL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbPL.FrameStyle = Janus.Windows.EditControls.FrameStyle.None
        Me.gbPL.Location = New System.Drawing.Point(3, 7)
        Me.gbPL.Name = "gbPL"
        Me.gbPL.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.gbPL.Size = New System.Drawing.Size(770, 320)
        Me.gbPL.TabIndex = 52
        Me.gbPL.Text = " Seleziona le Packing List da visualizzare"
        '
        'btnImpostaStampa
        '
        Me.btnImpostaStampa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImpostaStampa.Image = My.Resources.Resources.PrintSetupHS
        Me.btnImpostaStampa.Location = New System.Drawing.Point(379, 330)
        Me.btnImpostaStampa.Name = "btnImpostaStampa"
        Me.btnImpostaStampa.Size = New System.Drawing.Size(88, 23)
        Me.btnImpostaStampa.TabIndex = 86
        Me.btnImpostaStampa.Text = "Imposta - F8"
        Me.btnImpostaStampa.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        '
        'btnStampa
        '
        Me.btnStampa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStampa.Image = My.Resources.Resources.stampa_24
        Me.btnStampa.Location = New System.Drawing.Point(473, 330)
        Me.btnStampa.Name = "btnStampa"
        Me.btnStampa.Size = New System.Drawing.Size(88, 23)
        Me.btnStampa.TabIndex = 87
        Me.btnStampa.Text = "Stampa - F9"
        Me.btnStampa.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        '
        'GridEXPrintDocument1
        '
        Me.GridEXPrintDocument1.FitColumns = Janus.Windows.GridEX.FitColumnsMode.SizingColumns
        Me.GridEXPrintDocument1.FooterDistance = 50
        Me.GridEXPrintDocument1.GridEX = Me.gridPL
        Me.GridEXPrintDocument1.HeaderDistance = 50
        Me.GridEXPrintDocument1.PageFooterFormatStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridEXPrintDocument1.PrintCellBackground = False
        Me.GridEXPrintDocument1.PrintCollapsedRows = False
        Me.GridEXPrintDocument1.PrintHierarchical = True
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Document = Me.GridEXPrintDocument1
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'PageSetupDialog1
        '
        Me.PageSetupDialog1.Document = Me.GridEXPrintDocument1
        '
        'Stampa2
        '
        Me.Stampa2.Key = "Stampa"
        Me.Stampa2.Name = "Stampa2"
        Me.Stampa2.Shortcut = System.Windows.Forms.Shortcut.F9
        Me.Stampa2.Text = "Stampa - F9"
        '
        'Esporta2
        '
        Me.Esporta2.Key = "Esporta"
        Me.Esporta2.Name = "Esporta2"
        Me.Esporta2.Shortcut = System.Windows.Forms.Shortcut.F11
        Me.Esporta2.Text = "Esporta - F11"
        '
        'viewVisualizzaPL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Name = "viewVisualizzaPL"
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
        CType(Me.gridPL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.gbPL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbPL.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LeggiTutto As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents LeggiFilePL1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents btnEsci As Janus.Windows.EditControls.UIButton
    Friend WithEvents LeggiFile As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents CaricaiFile1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Esci As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ImpostaStampa As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents CancellaFile As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents CancellaFile1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Annulla As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents gridPL As Janus.Windows.GridEX.GridEX
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents LblNrPL As System.Windows.Forms.Label
    Friend WithEvents FilterEditor1 As Janus.Windows.FilterEditor.FilterEditor
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gbPL As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents btnImpostaStampa As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnStampa As Janus.Windows.EditControls.UIButton
    Friend WithEvents GridEXPrintDocument1 As Janus.Windows.GridEX.GridEXPrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents Stampa2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents btnCollapse As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnExpand As Janus.Windows.EditControls.UIButton
    Friend WithEvents GridEXExporter1 As Janus.Windows.GridEX.Export.GridEXExporter
    Friend WithEvents Esporta2 As Janus.Windows.UI.CommandBars.UICommand

End Class
