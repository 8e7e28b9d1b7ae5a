Imports DorvoRio.Manager
Imports DorvoRio.fendalia.general

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectArticolo1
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
        Me.components = New System.ComponentModel.Container()
        Dim grdTagliaColore_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SelectArticolo1))
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.pSelect = New Janus.Windows.UI.Dock.UIPanel()
        Me.pSelectContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.txtTotale = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDescrizione = New System.Windows.Forms.TextBox()
        Me.txtArticolo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grdTagliaColore = New Janus.Windows.GridEX.GridEX()
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton()
        Me.btnOK = New Janus.Windows.EditControls.UIButton()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pSelect.SuspendLayout()
        Me.pSelectContainer.SuspendLayout()
        CType(Me.grdTagliaColore, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.pSelect.Id = New System.Guid("f0c7a430-300d-4242-8b78-07cdda8d3e10")
        Me.UiPanelManager1.Panels.Add(Me.pSelect)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("f0c7a430-300d-4242-8b78-07cdda8d3e10"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(725, 412), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("f0c7a430-300d-4242-8b78-07cdda8d3e10"), New System.Drawing.Point(87, 155), New System.Drawing.Size(717, 253), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'pSelect
        '
        Me.pSelect.AutoHideButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.pSelect.BackColor = System.Drawing.SystemColors.Control
        Me.pSelect.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        Me.pSelect.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.pSelect.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.pSelect.FloatingLocation = New System.Drawing.Point(87, 155)
        Me.pSelect.FloatingSize = New System.Drawing.Size(717, 253)
        Me.pSelect.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormatStyle
        Me.pSelect.InnerContainer = Me.pSelectContainer
        Me.pSelect.Location = New System.Drawing.Point(5, 5)
        Me.pSelect.Name = "pSelect"
        Me.pSelect.Size = New System.Drawing.Size(725, 412)
        Me.pSelect.TabIndex = 4
        Me.pSelect.Text = "Select"
        '
        'pSelectContainer
        '
        Me.pSelectContainer.BackColor = System.Drawing.SystemColors.Control
        Me.pSelectContainer.Controls.Add(Me.txtTotale)
        Me.pSelectContainer.Controls.Add(Me.Label2)
        Me.pSelectContainer.Controls.Add(Me.txtDescrizione)
        Me.pSelectContainer.Controls.Add(Me.txtArticolo)
        Me.pSelectContainer.Controls.Add(Me.Label1)
        Me.pSelectContainer.Controls.Add(Me.Label3)
        Me.pSelectContainer.Controls.Add(Me.grdTagliaColore)
        Me.pSelectContainer.Controls.Add(Me.btnAnnulla)
        Me.pSelectContainer.Controls.Add(Me.btnOK)
        Me.pSelectContainer.Location = New System.Drawing.Point(1, 1)
        Me.pSelectContainer.Name = "pSelectContainer"
        Me.pSelectContainer.Size = New System.Drawing.Size(723, 410)
        Me.pSelectContainer.TabIndex = 0
        '
        'txtTotale
        '
        Me.txtTotale.Location = New System.Drawing.Point(110, 374)
        Me.txtTotale.Name = "txtTotale"
        Me.txtTotale.Size = New System.Drawing.Size(90, 21)
        Me.txtTotale.TabIndex = 40
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(20, 378)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 13)
        Me.Label2.TabIndex = 39
        Me.Label2.Text = "Totale quantità"
        '
        'txtDescrizione
        '
        Me.txtDescrizione.Location = New System.Drawing.Point(275, 15)
        Me.txtDescrizione.Name = "txtDescrizione"
        Me.txtDescrizione.Size = New System.Drawing.Size(430, 21)
        Me.txtDescrizione.TabIndex = 38
        '
        'txtArticolo
        '
        Me.txtArticolo.BackColor = System.Drawing.SystemColors.Window
        Me.txtArticolo.Location = New System.Drawing.Point(105, 15)
        Me.txtArticolo.Name = "txtArticolo"
        Me.txtArticolo.Size = New System.Drawing.Size(90, 21)
        Me.txtArticolo.TabIndex = 37
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(205, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 36
        Me.Label1.Text = "Descrizione"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(20, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 13)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "Codice Articolo"
        '
        'grdTagliaColore
        '
        Me.grdTagliaColore.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdTagliaColore.AutomaticSort = False
        Me.grdTagliaColore.BoundMode = Janus.Windows.GridEX.BoundMode.Unbound
        Me.grdTagliaColore.CellSelectionMode = Janus.Windows.GridEX.CellSelectionMode.SingleCell
        grdTagliaColore_DesignTimeLayout.LayoutString = resources.GetString("grdTagliaColore_DesignTimeLayout.LayoutString")
        Me.grdTagliaColore.DesignTimeLayout = grdTagliaColore_DesignTimeLayout
        Me.grdTagliaColore.EnterKeyBehavior = Janus.Windows.GridEX.EnterKeyBehavior.NextCell
        Me.grdTagliaColore.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.grdTagliaColore.FrozenColumns = 1
        Me.grdTagliaColore.GroupByBoxVisible = False
        Me.grdTagliaColore.HeaderFormatStyle.TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
        Me.grdTagliaColore.Location = New System.Drawing.Point(12, 51)
        Me.grdTagliaColore.Name = "grdTagliaColore"
        Me.grdTagliaColore.RowFormatStyle.TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
        Me.grdTagliaColore.RowHeaderFormatStyle.TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
        Me.grdTagliaColore.Size = New System.Drawing.Size(693, 304)
        Me.grdTagliaColore.TabIndex = 0
        Me.grdTagliaColore.UpdateMode = Janus.Windows.GridEX.UpdateMode.CellUpdate
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(597, 373)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(102, 23)
        Me.btnAnnulla.TabIndex = 2
        Me.btnAnnulla.Text = "Annulla - F4"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(489, 373)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(102, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "Conferma - F10"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'SelectArticolo1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(735, 422)
        Me.ControlBox = False
        Me.Controls.Add(Me.pSelect)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SelectArticolo1"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Selezione Articolo"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pSelect, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pSelect.ResumeLayout(False)
        Me.pSelectContainer.ResumeLayout(False)
        Me.pSelectContainer.PerformLayout()
        CType(Me.grdTagliaColore, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents pSelect As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents pSelectContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents grdTagliaColore As Janus.Windows.GridEX.GridEX
    Friend WithEvents txtDescrizione As System.Windows.Forms.TextBox
    Friend WithEvents txtArticolo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTotale As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
