<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgModificaPrezzi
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
        Me.components = New System.ComponentModel.Container()
        Dim grdEtichette_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
        Dim JanusColorScheme1 As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme()
        grdEtichette_DesignTimeLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgModificaPrezzi))
        Me.DsEtichetteDiStampa = New DorvoRio.dsEtichetteDiStampa()
        Me.BsEtichetteDiStampa = New System.Windows.Forms.BindingSource(Me.components)
        Me.DtEtichetteInStampaTableAdapter = New DorvoRio.dsEtichetteDiStampaTableAdapters.dtEtichetteInStampaTableAdapter()
        Me.VisualStyleManager1 = New Janus.Windows.Common.VisualStyleManager(Me.components)
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiPanel1 = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanel1Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.btnApplica = New System.Windows.Forms.Button()
        Me.txtPercentuale = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.uiPanel0 = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanel0Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.grdEtichette = New Janus.Windows.GridEX.GridEX()
        CType(Me.DsEtichetteDiStampa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BsEtichetteDiStampa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanel1.SuspendLayout()
        Me.uiPanel1Container.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanel0.SuspendLayout()
        Me.uiPanel0Container.SuspendLayout()
        CType(Me.grdEtichette, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DsEtichetteDiStampa
        '
        Me.DsEtichetteDiStampa.DataSetName = "dsEtichetteDiStampa"
        Me.DsEtichetteDiStampa.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'BsEtichetteDiStampa
        '
        Me.BsEtichetteDiStampa.DataMember = "dtEtichetteInStampa"
        Me.BsEtichetteDiStampa.DataSource = Me.DsEtichetteDiStampa
        '
        'DtEtichetteInStampaTableAdapter
        '
        Me.DtEtichetteInStampaTableAdapter.ClearBeforeFill = True
        '
        'VisualStyleManager1
        '
        JanusColorScheme1.HighlightTextColor = System.Drawing.SystemColors.HighlightText
        JanusColorScheme1.Name = "Scheme0"
        JanusColorScheme1.Office2007CustomColor = System.Drawing.Color.Empty
        Me.VisualStyleManager1.ColorSchemes.Add(JanusColorScheme1)
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.AllowPanelDrag = False
        Me.UiPanelManager1.AllowPanelDrop = False
        Me.UiPanelManager1.AllowPanelResize = False
        Me.UiPanelManager1.ContainerControl = Me
        Me.UiPanelManager1.VisualStyleManager = Me.VisualStyleManager1
        '
        'uiPanel1
        '
        Me.uiPanel1.Id = New System.Guid("1c5ec6d9-e6d9-4ba7-80b8-f8c4178effe0")
        Me.UiPanelManager1.Panels.Add(Me.uiPanel1)
        '
        'uiPanel0
        '
        Me.uiPanel0.Id = New System.Guid("832f402d-6bb2-4373-b4b2-18f60e9250bd")
        Me.UiPanelManager1.Panels.Add(Me.uiPanel0)
        '
        'Design Time Panel Info:
        '
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("832f402d-6bb2-4373-b4b2-18f60e9250bd"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(944, 484), True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("1c5ec6d9-e6d9-4ba7-80b8-f8c4178effe0"), Janus.Windows.UI.Dock.PanelDockStyle.Bottom, New System.Drawing.Size(944, 51), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("1c5ec6d9-e6d9-4ba7-80b8-f8c4178effe0"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("832f402d-6bb2-4373-b4b2-18f60e9250bd"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiPanel1
        '
        Me.uiPanel1.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanel1.InnerContainer = Me.uiPanel1Container
        Me.uiPanel1.Location = New System.Drawing.Point(3, 487)
        Me.uiPanel1.Name = "uiPanel1"
        Me.uiPanel1.Size = New System.Drawing.Size(944, 51)
        Me.uiPanel1.TabIndex = 4
        Me.uiPanel1.Text = "Panel 1"
        '
        'uiPanel1Container
        '
        Me.uiPanel1Container.Controls.Add(Me.btnApplica)
        Me.uiPanel1Container.Controls.Add(Me.txtPercentuale)
        Me.uiPanel1Container.Controls.Add(Me.Label1)
        Me.uiPanel1Container.Controls.Add(Me.TableLayoutPanel1)
        Me.uiPanel1Container.Location = New System.Drawing.Point(1, 5)
        Me.uiPanel1Container.Name = "uiPanel1Container"
        Me.uiPanel1Container.Size = New System.Drawing.Size(942, 45)
        Me.uiPanel1Container.TabIndex = 0
        '
        'btnApplica
        '
        Me.btnApplica.Location = New System.Drawing.Point(320, 10)
        Me.btnApplica.Name = "btnApplica"
        Me.btnApplica.Size = New System.Drawing.Size(60, 25)
        Me.btnApplica.TabIndex = 5
        Me.btnApplica.Text = "Applica"
        Me.btnApplica.UseVisualStyleBackColor = True
        '
        'txtPercentuale
        '
        Me.txtPercentuale.Location = New System.Drawing.Point(245, 10)
        Me.txtPercentuale.Name = "txtPercentuale"
        Me.txtPercentuale.Size = New System.Drawing.Size(60, 20)
        Me.txtPercentuale.TabIndex = 4
        Me.txtPercentuale.Text = "30"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(223, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Applica la seguente percentuale a tutti i prezzi"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(791, 8)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(76, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'uiPanel0
        '
        Me.uiPanel0.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanel0.InnerContainer = Me.uiPanel0Container
        Me.uiPanel0.Location = New System.Drawing.Point(3, 3)
        Me.uiPanel0.Name = "uiPanel0"
        Me.uiPanel0.Size = New System.Drawing.Size(944, 484)
        Me.uiPanel0.TabIndex = 4
        Me.uiPanel0.Text = "Panel 0"
        '
        'uiPanel0Container
        '
        Me.uiPanel0Container.Controls.Add(Me.grdEtichette)
        Me.uiPanel0Container.Location = New System.Drawing.Point(1, 1)
        Me.uiPanel0Container.Name = "uiPanel0Container"
        Me.uiPanel0Container.Size = New System.Drawing.Size(942, 482)
        Me.uiPanel0Container.TabIndex = 0
        '
        'grdEtichette
        '
        Me.grdEtichette.AutoEdit = True
        Me.grdEtichette.DataMember = "dtEtichetteInStampa"
        Me.grdEtichette.DataSource = Me.DsEtichetteDiStampa
        grdEtichette_DesignTimeLayout.LayoutString = resources.GetString("grdEtichette_DesignTimeLayout.LayoutString")
        Me.grdEtichette.DesignTimeLayout = grdEtichette_DesignTimeLayout
        Me.grdEtichette.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdEtichette.DynamicFiltering = True
        Me.grdEtichette.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grdEtichette.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdEtichette.Location = New System.Drawing.Point(0, 0)
        Me.grdEtichette.Name = "grdEtichette"
        Me.grdEtichette.Size = New System.Drawing.Size(942, 482)
        Me.grdEtichette.TabIndex = 3
        Me.grdEtichette.VisualStyle = Janus.Windows.GridEX.VisualStyle.VS2005
        Me.grdEtichette.VisualStyleManager = Me.VisualStyleManager1
        '
        'dlgModificaPrezzi
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(950, 541)
        Me.Controls.Add(Me.uiPanel0)
        Me.Controls.Add(Me.uiPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgModificaPrezzi"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Imposta nuovi prezzi"
        CType(Me.DsEtichetteDiStampa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BsEtichetteDiStampa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanel1.ResumeLayout(False)
        Me.uiPanel1Container.ResumeLayout(False)
        Me.uiPanel1Container.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanel0.ResumeLayout(False)
        Me.uiPanel0Container.ResumeLayout(False)
        CType(Me.grdEtichette, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BsEtichetteDiStampa As System.Windows.Forms.BindingSource
    Friend WithEvents DsEtichetteDiStampa As DorvoRio.dsEtichetteDiStampa
    Friend WithEvents DtEtichetteInStampaTableAdapter As DorvoRio.dsEtichetteDiStampaTableAdapters.dtEtichetteInStampaTableAdapter
    Friend WithEvents VisualStyleManager1 As Janus.Windows.Common.VisualStyleManager
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiPanel0 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel0Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents grdEtichette As Janus.Windows.GridEX.GridEX
    Friend WithEvents uiPanel1 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel1Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnApplica As System.Windows.Forms.Button
    Friend WithEvents txtPercentuale As System.Windows.Forms.TextBox

End Class
