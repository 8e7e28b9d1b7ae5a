<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgImportTrasferimenti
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
        Dim grdElencoDocumenti_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.pnlMain = New Janus.Windows.UI.Dock.UIPanelGroup()
        Me.pnlGriglia = New Janus.Windows.UI.Dock.UIPanel()
        Me.pnlGrigliaContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.pnlPulsanti = New Janus.Windows.UI.Dock.UIPanel()
        Me.pnlPulsantiContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.grdElencoDocumenti = New Janus.Windows.GridEX.GridEX()
        Me.btnAggiornaGriglia = New Janus.Windows.EditControls.UIButton()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMain.SuspendLayout()
        CType(Me.pnlGriglia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlGriglia.SuspendLayout()
        Me.pnlGrigliaContainer.SuspendLayout()
        CType(Me.pnlPulsanti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPulsanti.SuspendLayout()
        Me.pnlPulsantiContainer.SuspendLayout()
        CType(Me.grdElencoDocumenti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.pnlMain.Id = New System.Guid("5cffd703-9c6c-4460-9111-40d6e7fb985a")
        Me.pnlMain.StaticGroup = True
        Me.pnlGriglia.Id = New System.Guid("b4480b29-1557-4e0e-a56a-abe32185a187")
        Me.pnlMain.Panels.Add(Me.pnlGriglia)
        Me.pnlPulsanti.Id = New System.Guid("f7116d3a-9814-41cd-b99b-d30ab35e2307")
        Me.pnlMain.Panels.Add(Me.pnlPulsanti)
        Me.UiPanelManager1.Panels.Add(Me.pnlMain)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("5cffd703-9c6c-4460-9111-40d6e7fb985a"), CType(0, Janus.Windows.UI.Dock.PanelGroupStyle), CType(4, Janus.Windows.UI.Dock.PanelDockStyle), True, New System.Drawing.Size(560, 349), True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("b4480b29-1557-4e0e-a56a-abe32185a187"), New System.Guid("5cffd703-9c6c-4460-9111-40d6e7fb985a"), 284, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("f7116d3a-9814-41cd-b99b-d30ab35e2307"), New System.Guid("5cffd703-9c6c-4460-9111-40d6e7fb985a"), 61, True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("5cffd703-9c6c-4460-9111-40d6e7fb985a"), CType(0, Janus.Windows.UI.Dock.PanelGroupStyle), True, New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("b4480b29-1557-4e0e-a56a-abe32185a187"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("f7116d3a-9814-41cd-b99b-d30ab35e2307"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'pnlMain
        '
        Me.pnlMain.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.pnlMain.Location = New System.Drawing.Point(3, 3)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(560, 349)
        Me.pnlMain.TabIndex = 4
        Me.pnlMain.Text = "Panel 0"
        '
        'pnlGriglia
        '
        Me.pnlGriglia.InnerContainer = Me.pnlGrigliaContainer
        Me.pnlGriglia.Location = New System.Drawing.Point(0, 0)
        Me.pnlGriglia.Name = "pnlGriglia"
        Me.pnlGriglia.Size = New System.Drawing.Size(560, 284)
        Me.pnlGriglia.TabIndex = 4
        Me.pnlGriglia.Text = "Panel 0"
        '
        'pnlGrigliaContainer
        '
        Me.pnlGrigliaContainer.Controls.Add(Me.grdElencoDocumenti)
        Me.pnlGrigliaContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGrigliaContainer.Location = New System.Drawing.Point(1, 1)
        Me.pnlGrigliaContainer.Name = "pnlGrigliaContainer"
        Me.pnlGrigliaContainer.Size = New System.Drawing.Size(558, 282)
        Me.pnlGrigliaContainer.TabIndex = 0
        '
        'pnlPulsanti
        '
        Me.pnlPulsanti.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.pnlPulsanti.InnerContainer = Me.pnlPulsantiContainer
        Me.pnlPulsanti.Location = New System.Drawing.Point(0, 288)
        Me.pnlPulsanti.Name = "pnlPulsanti"
        Me.pnlPulsanti.Size = New System.Drawing.Size(560, 61)
        Me.pnlPulsanti.TabIndex = 4
        Me.pnlPulsanti.Text = "Panel 0"
        '
        'pnlPulsantiContainer
        '
        Me.pnlPulsantiContainer.Controls.Add(Me.btnAggiornaGriglia)
        Me.pnlPulsantiContainer.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlPulsantiContainer.Location = New System.Drawing.Point(1, 1)
        Me.pnlPulsantiContainer.Name = "pnlPulsantiContainer"
        Me.pnlPulsantiContainer.Size = New System.Drawing.Size(558, 59)
        Me.pnlPulsantiContainer.TabIndex = 0
        '
        'grdElencoDocumenti
        '
        grdElencoDocumenti_DesignTimeLayout.LayoutString = "<GridEXLayoutData><RootTable><DataMember /><GroupCondition /></RootTable></GridEXL" & _
            "ayoutData>"
        Me.grdElencoDocumenti.DesignTimeLayout = grdElencoDocumenti_DesignTimeLayout
        Me.grdElencoDocumenti.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdElencoDocumenti.Location = New System.Drawing.Point(0, 0)
        Me.grdElencoDocumenti.Name = "grdElencoDocumenti"
        Me.grdElencoDocumenti.Size = New System.Drawing.Size(558, 282)
        Me.grdElencoDocumenti.TabIndex = 0
        '
        'btnAggiornaGriglia
        '
        Me.btnAggiornaGriglia.Image = My.Resources.Resources.sync_24
        Me.btnAggiornaGriglia.Location = New System.Drawing.Point(5, 5)
        Me.btnAggiornaGriglia.Name = "btnAggiornaGriglia"
        Me.btnAggiornaGriglia.Size = New System.Drawing.Size(55, 50)
        Me.btnAggiornaGriglia.TabIndex = 0
        '
        'dlgImportTrasferimenti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(566, 355)
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "dlgImportTrasferimenti"
        Me.Text = "Import Trasferimenti"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMain.ResumeLayout(False)
        CType(Me.pnlGriglia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlGriglia.ResumeLayout(False)
        Me.pnlGrigliaContainer.ResumeLayout(False)
        CType(Me.pnlPulsanti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPulsanti.ResumeLayout(False)
        Me.pnlPulsantiContainer.ResumeLayout(False)
        CType(Me.grdElencoDocumenti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents pnlMain As Janus.Windows.UI.Dock.UIPanelGroup
    Friend WithEvents pnlGriglia As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents pnlGrigliaContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents pnlPulsanti As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents pnlPulsantiContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents grdElencoDocumenti As Janus.Windows.GridEX.GridEX
    Friend WithEvents btnAggiornaGriglia As Janus.Windows.EditControls.UIButton
End Class
