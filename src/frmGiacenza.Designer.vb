<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGiacenza
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim grdMagazzino_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGiacenza))
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiPanel0 = New Janus.Windows.UI.Dock.UIPanel
        Me.uiPanel0Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.lblAvviso = New System.Windows.Forms.Label
        Me.chkSoloPresenti = New Janus.Windows.EditControls.UICheckBox
        Me.lblDescrizione = New System.Windows.Forms.Label
        Me.grdMagazzino = New Janus.Windows.GridEX.GridEX
        Me.Label8 = New System.Windows.Forms.Label
        Me.edSelezionaArticolo = New Janus.Windows.GridEX.EditControls.EditBox
        Me.btnEsci = New Janus.Windows.EditControls.UIButton
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanel0.SuspendLayout()
        Me.uiPanel0Container.SuspendLayout()
        CType(Me.grdMagazzino, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.AllowPanelDrag = False
        Me.UiPanelManager1.AllowPanelDrop = False
        Me.UiPanelManager1.AllowPanelResize = False
        Me.UiPanelManager1.ContainerControl = Me
        Me.uiPanel0.Id = New System.Guid("846250f0-015b-4575-9e76-c5206e94fe0f")
        Me.UiPanelManager1.Panels.Add(Me.uiPanel0)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("846250f0-015b-4575-9e76-c5206e94fe0f"), Janus.Windows.UI.Dock.PanelDockStyle.Left, New System.Drawing.Size(467, 431), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("846250f0-015b-4575-9e76-c5206e94fe0f"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiPanel0
        '
        Me.uiPanel0.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanel0.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormStyle
        Me.uiPanel0.InnerContainer = Me.uiPanel0Container
        Me.uiPanel0.Location = New System.Drawing.Point(3, 3)
        Me.uiPanel0.Name = "uiPanel0"
        Me.uiPanel0.Size = New System.Drawing.Size(467, 431)
        Me.uiPanel0.TabIndex = 4
        Me.uiPanel0.Text = "Panel 0"
        '
        'uiPanel0Container
        '
        Me.uiPanel0Container.Controls.Add(Me.lblAvviso)
        Me.uiPanel0Container.Controls.Add(Me.chkSoloPresenti)
        Me.uiPanel0Container.Controls.Add(Me.lblDescrizione)
        Me.uiPanel0Container.Controls.Add(Me.grdMagazzino)
        Me.uiPanel0Container.Controls.Add(Me.Label8)
        Me.uiPanel0Container.Controls.Add(Me.edSelezionaArticolo)
        Me.uiPanel0Container.Controls.Add(Me.btnEsci)
        Me.uiPanel0Container.Location = New System.Drawing.Point(1, 1)
        Me.uiPanel0Container.Name = "uiPanel0Container"
        Me.uiPanel0Container.Size = New System.Drawing.Size(465, 429)
        Me.uiPanel0Container.TabIndex = 0
        '
        'lblAvviso
        '
        Me.lblAvviso.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAvviso.AutoSize = True
        Me.lblAvviso.BackColor = System.Drawing.Color.Transparent
        Me.lblAvviso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAvviso.ForeColor = System.Drawing.Color.Navy
        Me.lblAvviso.Location = New System.Drawing.Point(31, 374)
        Me.lblAvviso.Name = "lblAvviso"
        Me.lblAvviso.Size = New System.Drawing.Size(402, 13)
        Me.lblAvviso.TabIndex = 50
        Me.lblAvviso.Text = "(Il valore della giacenza non considera i capi degli scontrini in corso.)"
        Me.lblAvviso.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkSoloPresenti
        '
        Me.chkSoloPresenti.BackColor = System.Drawing.Color.Transparent
        Me.chkSoloPresenti.Location = New System.Drawing.Point(8, 398)
        Me.chkSoloPresenti.Name = "chkSoloPresenti"
        Me.chkSoloPresenti.Size = New System.Drawing.Size(150, 23)
        Me.chkSoloPresenti.TabIndex = 49
        Me.chkSoloPresenti.Text = "solo articoli in magazzino"
        '
        'lblDescrizione
        '
        Me.lblDescrizione.BackColor = System.Drawing.Color.Transparent
        Me.lblDescrizione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescrizione.Location = New System.Drawing.Point(27, 46)
        Me.lblDescrizione.Name = "lblDescrizione"
        Me.lblDescrizione.Size = New System.Drawing.Size(411, 13)
        Me.lblDescrizione.TabIndex = 48
        Me.lblDescrizione.Text = "Descrizione"
        Me.lblDescrizione.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grdMagazzino
        '
        Me.grdMagazzino.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMagazzino.AutomaticSort = False
        Me.grdMagazzino.BorderStyle = Janus.Windows.GridEX.BorderStyle.Flat
        Me.grdMagazzino.ColumnAutoResize = True
        grdMagazzino_DesignTimeLayout.LayoutString = resources.GetString("grdMagazzino_DesignTimeLayout.LayoutString")
        Me.grdMagazzino.DesignTimeLayout = grdMagazzino_DesignTimeLayout
        Me.grdMagazzino.EmptyRows = True
        Me.grdMagazzino.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.grdMagazzino.GroupByBoxVisible = False
        Me.grdMagazzino.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdMagazzino.Location = New System.Drawing.Point(8, 71)
        Me.grdMagazzino.Name = "grdMagazzino"
        Me.grdMagazzino.Size = New System.Drawing.Size(449, 301)
        Me.grdMagazzino.TabIndex = 2
        Me.grdMagazzino.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.ControlNavigation
        Me.grdMagazzino.TotalRow = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.grdMagazzino.TotalRowPosition = Janus.Windows.GridEX.TotalRowPosition.BottomFixed
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(20, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(97, 13)
        Me.Label8.TabIndex = 46
        Me.Label8.Text = "Codice Articolo:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edSelezionaArticolo
        '
        Me.edSelezionaArticolo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edSelezionaArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edSelezionaArticolo.Location = New System.Drawing.Point(135, 14)
        Me.edSelezionaArticolo.MaxLength = 13
        Me.edSelezionaArticolo.Name = "edSelezionaArticolo"
        Me.edSelezionaArticolo.Size = New System.Drawing.Size(208, 26)
        Me.edSelezionaArticolo.TabIndex = 0
        Me.edSelezionaArticolo.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        '
        'btnEsci
        '
        Me.btnEsci.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEsci.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnEsci.Image = My.Resources.Resources.button_cancel_24
        Me.btnEsci.Location = New System.Drawing.Point(355, 398)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(102, 23)
        Me.btnEsci.TabIndex = 1
        Me.btnEsci.Text = "Esci"
        Me.btnEsci.VisualStyle = Janus.Windows.UI.VisualStyle.Design2003
        '
        'frmGiacenza
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnEsci
        Me.ClientSize = New System.Drawing.Size(473, 437)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiPanel0)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGiacenza"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Giacenza Articoli"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanel0.ResumeLayout(False)
        Me.uiPanel0Container.ResumeLayout(False)
        Me.uiPanel0Container.PerformLayout()
        CType(Me.grdMagazzino, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiPanel0 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel0Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents btnEsci As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents edSelezionaArticolo As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents grdMagazzino As Janus.Windows.GridEX.GridEX
    Friend WithEvents lblDescrizione As System.Windows.Forms.Label
    Friend WithEvents chkSoloPresenti As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents lblAvviso As System.Windows.Forms.Label

End Class
