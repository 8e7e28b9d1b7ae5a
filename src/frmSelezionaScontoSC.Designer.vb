Imports Janus.Windows.GridEX

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelezionaScontoSC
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
        Me.components = New System.ComponentModel.Container
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.ScontoPanel = New Janus.Windows.UI.Dock.UIPanel
        Me.ScontoPanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.gbSconto = New Janus.Windows.EditControls.UIGroupBox
        Me.edSconto3 = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.btnNoSconto = New Janus.Windows.EditControls.UIButton
        Me.btnSconto3 = New Janus.Windows.EditControls.UIButton
        Me.btnSconto2 = New Janus.Windows.EditControls.UIButton
        Me.btnSconto1 = New Janus.Windows.EditControls.UIButton
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScontoPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ScontoPanel.SuspendLayout()
        Me.ScontoPanelContainer.SuspendLayout()
        CType(Me.gbSconto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSconto.SuspendLayout()
        Me.SuspendLayout()
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.ScontoPanel.Id = New System.Guid("c0c2f82a-e77c-4c5a-bc3a-40656085c103")
        '
        'panel container
        '
        Me.UiPanelManager1.Panels.Add(Me.ScontoPanel)
        '
        'Design time panel info
        '
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("c0c2f82a-e77c-4c5a-bc3a-40656085c103"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(394, 310), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("c0c2f82a-e77c-4c5a-bc3a-40656085c103"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'ScontoPanel
        '
        Me.ScontoPanel.AllowPanelDrop = Janus.Windows.UI.InheritableBoolean.[True]
        Me.ScontoPanel.AutoHideButtonVisible = Janus.Windows.UI.InheritableBoolean.False
        Me.ScontoPanel.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[False]
        Me.ScontoPanel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.False
        Me.ScontoPanel.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.False
        Me.ScontoPanel.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseObjectStyle
        Me.ScontoPanel.InnerContainer = Me.ScontoPanelContainer
        Me.ScontoPanel.Location = New System.Drawing.Point(3, 3)
        Me.ScontoPanel.Name = "ScontoPanel"
        Me.ScontoPanel.Size = New System.Drawing.Size(394, 310)
        Me.ScontoPanel.TabIndex = 4
        Me.ScontoPanel.Text = "APPLICAZIONE SCONTO"
        '
        'ScontoPanelContainer
        '
        Me.ScontoPanelContainer.Controls.Add(Me.gbSconto)
        Me.ScontoPanelContainer.Controls.Add(Me.btnAnnulla)
        Me.ScontoPanelContainer.Location = New System.Drawing.Point(1, 1)
        Me.ScontoPanelContainer.Name = "ScontoPanelContainer"
        Me.ScontoPanelContainer.Size = New System.Drawing.Size(392, 308)
        Me.ScontoPanelContainer.TabIndex = 0
        '
        'gbSconto
        '
        Me.gbSconto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gbSconto.BackColor = System.Drawing.Color.Transparent
        Me.gbSconto.Controls.Add(Me.edSconto3)
        Me.gbSconto.Controls.Add(Me.btnNoSconto)
        Me.gbSconto.Controls.Add(Me.btnSconto3)
        Me.gbSconto.Controls.Add(Me.btnSconto2)
        Me.gbSconto.Controls.Add(Me.btnSconto1)
        Me.gbSconto.Location = New System.Drawing.Point(17, 10)
        Me.gbSconto.Name = "gbSconto"
        Me.gbSconto.Size = New System.Drawing.Size(355, 233)
        Me.gbSconto.TabIndex = 27
        Me.gbSconto.Text = "Sconti Applicabili"
        '
        'edSconto3
        '
        Me.edSconto3.BackColor = System.Drawing.Color.Yellow
        Me.edSconto3.BorderStyle = Janus.Windows.GridEX.BorderStyle.Flat
        Me.edSconto3.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edSconto3.DecimalDigits = 0
        Me.edSconto3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edSconto3.Location = New System.Drawing.Point(239, 42)
        Me.edSconto3.MaxLength = 2
        Me.edSconto3.Name = "edSconto3"
        Me.edSconto3.Size = New System.Drawing.Size(39, 31)
        Me.edSconto3.TabIndex = 2
        Me.edSconto3.Text = "0"
        Me.edSconto3.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        Me.edSconto3.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'btnNoSconto
        '
        Me.btnNoSconto.Appearance = Janus.Windows.UI.Appearance.FlatBorderless
        Me.btnNoSconto.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNoSconto.Location = New System.Drawing.Point(25, 126)
        Me.btnNoSconto.Name = "btnNoSconto"
        Me.btnNoSconto.Size = New System.Drawing.Size(300, 76)
        Me.btnNoSconto.TabIndex = 4
        Me.btnNoSconto.Text = "ANNULLA SCONTO - F5"
        Me.btnNoSconto.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'btnSconto3
        '
        Me.btnSconto3.Appearance = Janus.Windows.UI.Appearance.FlatBorderless
        Me.btnSconto3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSconto3.Location = New System.Drawing.Point(230, 33)
        Me.btnSconto3.Name = "btnSconto3"
        Me.btnSconto3.Size = New System.Drawing.Size(95, 76)
        Me.btnSconto3.TabIndex = 3
        Me.btnSconto3.Text = "50% F3"
        Me.btnSconto3.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'btnSconto2
        '
        Me.btnSconto2.Appearance = Janus.Windows.UI.Appearance.FlatBorderless
        Me.btnSconto2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSconto2.Location = New System.Drawing.Point(126, 33)
        Me.btnSconto2.Name = "btnSconto2"
        Me.btnSconto2.Size = New System.Drawing.Size(95, 76)
        Me.btnSconto2.TabIndex = 1
        Me.btnSconto2.Text = " 30% F2"
        Me.btnSconto2.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'btnSconto1
        '
        Me.btnSconto1.Appearance = Janus.Windows.UI.Appearance.FlatBorderless
        Me.btnSconto1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSconto1.Location = New System.Drawing.Point(25, 33)
        Me.btnSconto1.Name = "btnSconto1"
        Me.btnSconto1.Size = New System.Drawing.Size(95, 76)
        Me.btnSconto1.TabIndex = 0
        Me.btnSconto1.Text = "10% F1"
        Me.btnSconto1.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(273, 264)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 23)
        Me.btnAnnulla.TabIndex = 0
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'frmSelezionaScontoSC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(400, 316)
        Me.ControlBox = False
        Me.Controls.Add(Me.ScontoPanel)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelezionaScontoSC"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "APPLICAZIONE SCONTO"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ScontoPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ScontoPanel.ResumeLayout(False)
        Me.ScontoPanelContainer.ResumeLayout(False)
        CType(Me.gbSconto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSconto.ResumeLayout(False)
        Me.gbSconto.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents ScontoPanel As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents ScontoPanelContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents gbSconto As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnSconto2 As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnSconto1 As Janus.Windows.EditControls.UIButton
    Friend WithEvents edSconto3 As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents btnNoSconto As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnSconto3 As Janus.Windows.EditControls.UIButton
End Class
