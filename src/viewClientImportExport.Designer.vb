<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class viewClientImportExport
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
    'Può essere modificata solo tramite Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnEsporta = New Janus.Windows.EditControls.UIButton()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblImportazione = New System.Windows.Forms.Label()
        Me.chkInventarioCompleto = New Janus.Windows.EditControls.UICheckBox()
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
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.DefaultPanelSettings.ActiveCaptionMode = Janus.Windows.UI.Dock.ActiveCaptionMode.Selected
        Me.UiPanelManager1.DefaultPanelSettings.AutoHideButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.CaptionDoubleClickAction = Janus.Windows.UI.Dock.CaptionDoubleClickAction.TogglePanelState
        Me.UiPanelManager1.DefaultPanelSettings.CaptionStyle = Janus.Windows.UI.Dock.PanelCaptionStyle.VisualStudio2005
        Me.UiPanelManager1.DefaultPanelSettings.CloseButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormatStyle
        Me.uiPanelProva.Id = New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelProva)
        '
        'Design Time Panel Info:
        '
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(624, 400), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'TopRebar1
        '
        Me.TopRebar1.Size = New System.Drawing.Size(630, 26)
        '
        'LeftRebar1
        '
        Me.LeftRebar1.Size = New System.Drawing.Size(0, 432)
        '
        'BottomRebar1
        '
        Me.BottomRebar1.Location = New System.Drawing.Point(0, 432)
        Me.BottomRebar1.Size = New System.Drawing.Size(630, 0)
        '
        'RightRebar1
        '
        Me.RightRebar1.Location = New System.Drawing.Point(630, 0)
        Me.RightRebar1.Size = New System.Drawing.Size(0, 432)
        '
        'cmdViewMain
        '
        Me.cmdViewMain.Size = New System.Drawing.Size(630, 26)
        '
        'uiPanelProva
        '
        Me.uiPanelProva.Size = New System.Drawing.Size(624, 400)
        Me.uiPanelProva.Text = "Sincronizzazione dei dati con il server"
        '
        'uiPanelProvaContainer
        '
        Me.uiPanelProvaContainer.Controls.Add(Me.TableLayoutPanel1)
        Me.uiPanelProvaContainer.Size = New System.Drawing.Size(622, 376)
        '
        'btnEsporta
        '
        Me.btnEsporta.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.btnEsporta.Image = My.Resources.Resources.sync_24
        Me.btnEsporta.ImageSize = New System.Drawing.Size(24, 24)
        Me.btnEsporta.Location = New System.Drawing.Point(244, 141)
        Me.btnEsporta.Name = "btnEsporta"
        Me.btnEsporta.Size = New System.Drawing.Size(134, 94)
        Me.btnEsporta.TabIndex = 0
        Me.btnEsporta.Text = "Sincronizza i dati    con il server  "
        Me.btnEsporta.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 140.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnEsporta, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblImportazione, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.chkInventarioCompleto, 1, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(622, 376)
        Me.TableLayoutPanel1.TabIndex = 28
        '
        'lblImportazione
        '
        Me.lblImportazione.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblImportazione.AutoSize = True
        Me.lblImportazione.BackColor = System.Drawing.Color.Transparent
        Me.lblImportazione.Location = New System.Drawing.Point(244, 62)
        Me.lblImportazione.Name = "lblImportazione"
        Me.lblImportazione.Size = New System.Drawing.Size(134, 13)
        Me.lblImportazione.TabIndex = 30
        Me.lblImportazione.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkInventarioCompleto
        '
        Me.chkInventarioCompleto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkInventarioCompleto.Location = New System.Drawing.Point(244, 241)
        Me.chkInventarioCompleto.Name = "chkInventarioCompleto"
        Me.chkInventarioCompleto.Size = New System.Drawing.Size(134, 35)
        Me.chkInventarioCompleto.TabIndex = 31
        Me.chkInventarioCompleto.Text = "Esporta inventario completo."
        Me.chkInventarioCompleto.Visible = False
        '
        'viewClientImportExport
        '
        Me.Name = "viewClientImportExport"
        Me.Size = New System.Drawing.Size(630, 432)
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
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnEsporta As Janus.Windows.EditControls.UIButton
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblImportazione As System.Windows.Forms.Label
    Friend WithEvents chkInventarioCompleto As Janus.Windows.EditControls.UICheckBox
End Class
