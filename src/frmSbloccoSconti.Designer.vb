<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSbloccoSconti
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
        Dim Scheme0 As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSbloccoSconti))
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.VisualStyleManager1 = New Janus.Windows.Common.VisualStyleManager(Me.components)
        Me.uiPanel0 = New Janus.Windows.UI.Dock.UIPanel
        Me.uiPanel0Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.cmdEsci = New Janus.Windows.EditControls.UIButton
        Me.txtSblocco = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtCodiceClient = New Janus.Windows.GridEX.EditControls.NumericEditBox
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanel0.SuspendLayout()
        Me.uiPanel0Container.SuspendLayout()
        Me.SuspendLayout()
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.AllowPanelDrag = False
        Me.UiPanelManager1.AllowPanelDrop = False
        Me.UiPanelManager1.AllowPanelResize = False
        Me.UiPanelManager1.ContainerControl = Me
        Me.UiPanelManager1.VisualStyleManager = Me.VisualStyleManager1
        Me.uiPanel0.Id = New System.Guid("25862794-fc84-4121-b0b0-ce9c10360c86")
        Me.UiPanelManager1.Panels.Add(Me.uiPanel0)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("25862794-fc84-4121-b0b0-ce9c10360c86"), Janus.Windows.UI.Dock.PanelDockStyle.Left, New System.Drawing.Size(281, 212), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("25862794-fc84-4121-b0b0-ce9c10360c86"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        Scheme0.HighlightTextColor = System.Drawing.SystemColors.HighlightText
        Scheme0.Name = "Scheme0"
        Scheme0.Office2007CustomColor = System.Drawing.Color.Empty
        Scheme0.VisualStyle = Janus.Windows.Common.VisualStyle.Office2007
        Me.VisualStyleManager1.ColorSchemes.Add(Scheme0)
        '
        'uiPanel0
        '
        Me.uiPanel0.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanel0.InnerContainer = Me.uiPanel0Container
        Me.uiPanel0.Location = New System.Drawing.Point(3, 3)
        Me.uiPanel0.Name = "uiPanel0"
        Me.uiPanel0.Size = New System.Drawing.Size(281, 212)
        Me.uiPanel0.TabIndex = 4
        Me.uiPanel0.Text = "Panel 0"
        '
        'uiPanel0Container
        '
        Me.uiPanel0Container.Controls.Add(Me.cmdEsci)
        Me.uiPanel0Container.Controls.Add(Me.txtSblocco)
        Me.uiPanel0Container.Controls.Add(Me.Label2)
        Me.uiPanel0Container.Controls.Add(Me.Label1)
        Me.uiPanel0Container.Controls.Add(Me.txtCodiceClient)
        Me.uiPanel0Container.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uiPanel0Container.Location = New System.Drawing.Point(1, 1)
        Me.uiPanel0Container.Name = "uiPanel0Container"
        Me.uiPanel0Container.Size = New System.Drawing.Size(279, 210)
        Me.uiPanel0Container.TabIndex = 0
        '
        'cmdEsci
        '
        Me.cmdEsci.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEsci.Image = My.Resources.Resources.button_cancel_24
        Me.cmdEsci.Location = New System.Drawing.Point(168, 170)
        Me.cmdEsci.Name = "cmdEsci"
        Me.cmdEsci.Size = New System.Drawing.Size(102, 32)
        Me.cmdEsci.TabIndex = 5
        Me.cmdEsci.Text = "ESCI"
        Me.cmdEsci.VisualStyleManager = Me.VisualStyleManager1
        '
        'txtSblocco
        '
        Me.txtSblocco.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSblocco.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSblocco.ButtonImage = CType(resources.GetObject("txtSblocco.ButtonImage"), System.Drawing.Image)
        Me.txtSblocco.ButtonStyle = Janus.Windows.GridEX.EditControls.EditButtonStyle.Image
        Me.txtSblocco.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSblocco.Location = New System.Drawing.Point(5, 110)
        Me.txtSblocco.Name = "txtSblocco"
        Me.txtSblocco.ReadOnly = True
        Me.txtSblocco.Size = New System.Drawing.Size(279, 30)
        Me.txtSblocco.TabIndex = 4
        Me.txtSblocco.Text = "<CHIAVE>"
        Me.txtSblocco.TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
        Me.txtSblocco.VisualStyleManager = Me.VisualStyleManager1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 90)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(157, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Codice fornito dal punto vendita"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(157, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Codice fornito dal punto vendita"
        '
        'txtCodiceClient
        '
        Me.txtCodiceClient.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCodiceClient.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCodiceClient.DecimalDigits = 0
        Me.txtCodiceClient.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodiceClient.Location = New System.Drawing.Point(5, 40)
        Me.txtCodiceClient.Name = "txtCodiceClient"
        Me.txtCodiceClient.Size = New System.Drawing.Size(279, 29)
        Me.txtCodiceClient.TabIndex = 0
        Me.txtCodiceClient.Text = "0"
        Me.txtCodiceClient.TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
        Me.txtCodiceClient.Value = 0
        Me.txtCodiceClient.ValueType = Janus.Windows.GridEX.NumericEditValueType.Int64
        Me.txtCodiceClient.VisualStyleManager = Me.VisualStyleManager1
        '
        'frmSbloccoSconti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(287, 218)
        Me.Controls.Add(Me.uiPanel0)
        Me.Name = "frmSbloccoSconti"
        Me.Text = "Chiavi di sblocco"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanel0.ResumeLayout(False)
        Me.uiPanel0Container.ResumeLayout(False)
        Me.uiPanel0Container.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents VisualStyleManager1 As Janus.Windows.Common.VisualStyleManager
    Friend WithEvents uiPanel0 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel0Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents txtCodiceClient As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSblocco As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents cmdEsci As Janus.Windows.EditControls.UIButton
End Class
