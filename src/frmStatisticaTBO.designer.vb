<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStatisticaTBO
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim grdNegozi_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim IDOperatore As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStatisticaTBO))
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiPanel0 = New Janus.Windows.UI.Dock.UIPanel
        Me.uiPanel0Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.btnOK = New Janus.Windows.EditControls.UIButton
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton
        Me.gFiltro = New Janus.Windows.EditControls.UIGroupBox
        Me.chkTgColore = New Janus.Windows.EditControls.UICheckBox
        Me.grdNegozi = New Janus.Windows.GridEX.GridEX
        Me.dtaMax = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.txtVenduto = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.gOrdinamento = New Janus.Windows.EditControls.UIGroupBox
        Me.optCrescente = New Janus.Windows.EditControls.UIRadioButton
        Me.optDescrescente = New Janus.Windows.EditControls.UIRadioButton
        Me.cmbOrdinamento = New Janus.Windows.EditControls.UIComboBox
        Me.Label2 = New System.Windows.Forms.Label
        IDOperatore = New System.Windows.Forms.Label
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanel0.SuspendLayout()
        Me.uiPanel0Container.SuspendLayout()
        CType(Me.gFiltro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gFiltro.SuspendLayout()
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gOrdinamento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gOrdinamento.SuspendLayout()
        Me.SuspendLayout()
        '
        'IDOperatore
        '
        IDOperatore.AutoSize = True
        IDOperatore.BackColor = System.Drawing.Color.Transparent
        IDOperatore.Location = New System.Drawing.Point(17, 28)
        IDOperatore.Name = "IDOperatore"
        IDOperatore.Size = New System.Drawing.Size(55, 13)
        IDOperatore.TabIndex = 27
        IDOperatore.Text = "Data max:"
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.uiPanel0.Id = New System.Guid("04a73ab7-4316-42f5-a283-8a4915af572e")
        '
        'UiPanelManager1.Panels
        '
        Me.UiPanelManager1.Panels.Add(Me.uiPanel0)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("04a73ab7-4316-42f5-a283-8a4915af572e"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(544, 397), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("9586c95f-d84b-4f76-ad5f-4c7ae8dd56ee"), New System.Drawing.Point(176, 232), New System.Drawing.Size(200, 200), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("04a73ab7-4316-42f5-a283-8a4915af572e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiPanel0
        '
        Me.uiPanel0.AutoHideButtonVisible = Janus.Windows.UI.InheritableBoolean.False
        Me.uiPanel0.CaptionVisible = Janus.Windows.UI.InheritableBoolean.False
        Me.uiPanel0.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.False
        Me.uiPanel0.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseTabPageCaptionStyle
        Me.uiPanel0.InnerContainer = Me.uiPanel0Container
        Me.uiPanel0.Location = New System.Drawing.Point(3, 3)
        Me.uiPanel0.Name = "uiPanel0"
        Me.uiPanel0.Size = New System.Drawing.Size(544, 397)
        Me.uiPanel0.TabIndex = 4
        Me.uiPanel0.Text = "Impostazioni Generali"
        '
        'uiPanel0Container
        '
        Me.uiPanel0Container.Controls.Add(Me.btnOK)
        Me.uiPanel0Container.Controls.Add(Me.btnAnnulla)
        Me.uiPanel0Container.Controls.Add(Me.gFiltro)
        Me.uiPanel0Container.Controls.Add(Me.gOrdinamento)
        Me.uiPanel0Container.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uiPanel0Container.Location = New System.Drawing.Point(1, 1)
        Me.uiPanel0Container.Name = "uiPanel0Container"
        Me.uiPanel0Container.Size = New System.Drawing.Size(542, 395)
        Me.uiPanel0Container.TabIndex = 0
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(316, 363)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 24)
        Me.btnOK.TabIndex = 20
        Me.btnOK.Text = "OK"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.Enabled = False
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(428, 363)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 24)
        Me.btnAnnulla.TabIndex = 21
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'gFiltro
        '
        Me.gFiltro.BackColor = System.Drawing.Color.Transparent
        Me.gFiltro.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.gFiltro.Controls.Add(Me.chkTgColore)
        Me.gFiltro.Controls.Add(Me.grdNegozi)
        Me.gFiltro.Controls.Add(Me.dtaMax)
        Me.gFiltro.Controls.Add(Me.txtVenduto)
        Me.gFiltro.Controls.Add(Me.Label3)
        Me.gFiltro.Controls.Add(IDOperatore)
        Me.gFiltro.Location = New System.Drawing.Point(8, 8)
        Me.gFiltro.Name = "gFiltro"
        Me.gFiltro.Size = New System.Drawing.Size(519, 282)
        Me.gFiltro.TabIndex = 19
        Me.gFiltro.Text = "Filtri stampa"
        Me.gFiltro.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'chkTgColore
        '
        Me.chkTgColore.Location = New System.Drawing.Point(21, 256)
        Me.chkTgColore.Name = "chkTgColore"
        Me.chkTgColore.Size = New System.Drawing.Size(183, 20)
        Me.chkTgColore.TabIndex = 5
        Me.chkTgColore.Text = "Dettaglio taglia colore"
        '
        'grdNegozi
        '
        Me.grdNegozi.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdNegozi.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Trasc" & _
            "ina qui la testata di una colonna per raggruppare per la colonna</GroupByBoxInfo>" & _
            "</LocalizableData>"
        Me.grdNegozi.ColumnAutoResize = True
        grdNegozi_DesignTimeLayout.LayoutString = resources.GetString("grdNegozi_DesignTimeLayout.LayoutString")
        Me.grdNegozi.DesignTimeLayout = grdNegozi_DesignTimeLayout
        Me.grdNegozi.DynamicFiltering = True
        Me.grdNegozi.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grdNegozi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdNegozi.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdNegozi.Location = New System.Drawing.Point(18, 57)
        Me.grdNegozi.Name = "grdNegozi"
        Me.grdNegozi.Size = New System.Drawing.Size(483, 189)
        Me.grdNegozi.TabIndex = 32
        Me.grdNegozi.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'dtaMax
        '
        '
        'dtaMax.DropDownCalendar
        '
        Me.dtaMax.DropDownCalendar.Name = ""
        Me.dtaMax.Location = New System.Drawing.Point(78, 24)
        Me.dtaMax.Name = "dtaMax"
        Me.dtaMax.Size = New System.Drawing.Size(161, 20)
        Me.dtaMax.TabIndex = 30
        '
        'txtVenduto
        '
        Me.txtVenduto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVenduto.DecimalDigits = 0
        Me.txtVenduto.Location = New System.Drawing.Point(397, 24)
        Me.txtVenduto.Name = "txtVenduto"
        Me.txtVenduto.Size = New System.Drawing.Size(103, 20)
        Me.txtVenduto.TabIndex = 1
        Me.txtVenduto.Text = "0"
        Me.txtVenduto.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(314, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Venduto > :"
        '
        'gOrdinamento
        '
        Me.gOrdinamento.BackColor = System.Drawing.Color.Transparent
        Me.gOrdinamento.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.gOrdinamento.Controls.Add(Me.optCrescente)
        Me.gOrdinamento.Controls.Add(Me.optDescrescente)
        Me.gOrdinamento.Controls.Add(Me.cmbOrdinamento)
        Me.gOrdinamento.Controls.Add(Me.Label2)
        Me.gOrdinamento.Location = New System.Drawing.Point(8, 296)
        Me.gOrdinamento.Name = "gOrdinamento"
        Me.gOrdinamento.Size = New System.Drawing.Size(519, 49)
        Me.gOrdinamento.TabIndex = 18
        Me.gOrdinamento.Text = "Ordinamento"
        Me.gOrdinamento.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'optCrescente
        '
        Me.optCrescente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optCrescente.Location = New System.Drawing.Point(420, 16)
        Me.optCrescente.Name = "optCrescente"
        Me.optCrescente.Size = New System.Drawing.Size(70, 20)
        Me.optCrescente.TabIndex = 13
        Me.optCrescente.Text = "Crescente"
        '
        'optDescrescente
        '
        Me.optDescrescente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optDescrescente.Checked = True
        Me.optDescrescente.Location = New System.Drawing.Point(317, 16)
        Me.optDescrescente.Name = "optDescrescente"
        Me.optDescrescente.Size = New System.Drawing.Size(90, 20)
        Me.optDescrescente.TabIndex = 12
        Me.optDescrescente.TabStop = True
        Me.optDescrescente.Text = "Descrescente"
        '
        'cmbOrdinamento
        '
        Me.cmbOrdinamento.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbOrdinamento.Location = New System.Drawing.Point(93, 15)
        Me.cmbOrdinamento.Name = "cmbOrdinamento"
        Me.cmbOrdinamento.Size = New System.Drawing.Size(197, 20)
        Me.cmbOrdinamento.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(15, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Ordinato per:"
        '
        'frmStatisticaTBO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(550, 403)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiPanel0)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStatisticaTBO"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Stampa Statistiche sul Più Venduto"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanel0.ResumeLayout(False)
        Me.uiPanel0Container.ResumeLayout(False)
        CType(Me.gFiltro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gFiltro.ResumeLayout(False)
        Me.gFiltro.PerformLayout()
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gOrdinamento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gOrdinamento.ResumeLayout(False)
        Me.gOrdinamento.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiPanel0 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel0Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents gOrdinamento As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents gFiltro As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents txtVenduto As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtaMax As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmbOrdinamento As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents chkTgColore As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents grdNegozi As Janus.Windows.GridEX.GridEX
    Friend WithEvents optCrescente As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optDescrescente As Janus.Windows.EditControls.UIRadioButton
End Class
