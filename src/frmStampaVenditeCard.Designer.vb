<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStampaVenditeCard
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
        Dim UIComboBoxItem19 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Dim UIComboBoxItem20 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Dim chkCmbGruppi_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStampaVenditeCard))
        Dim UIComboBoxItem1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Dim UIComboBoxItem2 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Dim UIComboBoxItem3 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Dim UIComboBoxItem4 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Dim UIComboBoxItem5 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Dim UIComboBoxItem6 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Dim UIComboBoxItem7 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Dim UIComboBoxItem8 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Dim grdClienti_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmbOrdinamento = New Janus.Windows.EditControls.UIComboBox
        Me.chkCmbGruppi = New Janus.Windows.GridEX.EditControls.CheckedComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.chkDettaglio = New Janus.Windows.EditControls.UICheckBox
        Me.cmbDettaglioFinoA = New Janus.Windows.EditControls.UIComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnFiltri = New Janus.Windows.EditControls.UIButton
        Me.chkIncludiFiltri = New Janus.Windows.EditControls.UICheckBox
        Me.dtaAData = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.dtaDaData = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton
        Me.btnOK = New Janus.Windows.EditControls.UIButton
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiMainPanel = New Janus.Windows.UI.Dock.UIPanel
        Me.uiMainPanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.grdClienti = New Janus.Windows.GridEX.GridEX
        Me.GroupBox1.SuspendLayout()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiMainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiMainPanel.SuspendLayout()
        Me.uiMainPanelContainer.SuspendLayout()
        CType(Me.grdClienti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.cmbOrdinamento)
        Me.GroupBox1.Controls.Add(Me.chkCmbGruppi)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.chkDettaglio)
        Me.GroupBox1.Controls.Add(Me.cmbDettaglioFinoA)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.btnFiltri)
        Me.GroupBox1.Controls.Add(Me.chkIncludiFiltri)
        Me.GroupBox1.Controls.Add(Me.dtaAData)
        Me.GroupBox1.Controls.Add(Me.dtaDaData)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(608, 150)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Visualizza scontrini in data: "
        '
        'cmbOrdinamento
        '
        Me.cmbOrdinamento.BorderStyle = Janus.Windows.UI.BorderStyle.FlatOuterBold
        Me.cmbOrdinamento.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbOrdinamento.DropListFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        UIComboBoxItem19.FormatStyle.Alpha = 0
        UIComboBoxItem19.IsSeparator = False
        UIComboBoxItem19.Text = "Codice Articolo"
        UIComboBoxItem19.Value = "Codice"
        UIComboBoxItem20.FormatStyle.Alpha = 0
        UIComboBoxItem20.IsSeparator = False
        UIComboBoxItem20.Text = "Descrizione Articolo"
        UIComboBoxItem20.Value = "Descrizione"
        Me.cmbOrdinamento.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UIComboBoxItem19, UIComboBoxItem20})
        Me.cmbOrdinamento.Location = New System.Drawing.Point(386, 50)
        Me.cmbOrdinamento.Name = "cmbOrdinamento"
        Me.cmbOrdinamento.Size = New System.Drawing.Size(199, 20)
        Me.cmbOrdinamento.TabIndex = 110
        '
        'chkCmbGruppi
        '
        Me.chkCmbGruppi.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        chkCmbGruppi_DesignTimeLayout.LayoutString = resources.GetString("chkCmbGruppi_DesignTimeLayout.LayoutString")
        Me.chkCmbGruppi.DesignTimeLayout = chkCmbGruppi_DesignTimeLayout
        Me.chkCmbGruppi.DropDownButtonsVisible = False
        Me.chkCmbGruppi.DropDownDisplayMember = "Descrizione"
        Me.chkCmbGruppi.DropDownValueMember = "Codice"
        Me.chkCmbGruppi.Location = New System.Drawing.Point(386, 24)
        Me.chkCmbGruppi.Name = "chkCmbGruppi"
        Me.chkCmbGruppi.SaveSettings = False
        Me.chkCmbGruppi.Size = New System.Drawing.Size(199, 20)
        Me.chkCmbGruppi.TabIndex = 107
        Me.chkCmbGruppi.ValueItemDataMember = "(None)"
        Me.chkCmbGruppi.ValuesDataMember = Nothing
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(301, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 109
        Me.Label4.Text = "Ordina per"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(301, 28)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 13)
        Me.Label8.TabIndex = 108
        Me.Label8.Text = "Raggruppa per"
        '
        'chkDettaglio
        '
        Me.chkDettaglio.Location = New System.Drawing.Point(131, 127)
        Me.chkDettaglio.Name = "chkDettaglio"
        Me.chkDettaglio.Size = New System.Drawing.Size(144, 15)
        Me.chkDettaglio.TabIndex = 3
        Me.chkDettaglio.Text = "Con dettaglio taglia colore"
        '
        'cmbDettaglioFinoA
        '
        Me.cmbDettaglioFinoA.BorderStyle = Janus.Windows.UI.BorderStyle.FlatOuterBold
        UIComboBoxItem1.FormatStyle.Alpha = 0
        UIComboBoxItem1.IsSeparator = False
        UIComboBoxItem1.Text = "Card"
        UIComboBoxItem1.Value = "Card"
        UIComboBoxItem2.FormatStyle.Alpha = 0
        UIComboBoxItem2.IsSeparator = False
        UIComboBoxItem2.Text = "Data"
        UIComboBoxItem2.Value = "Data"
        UIComboBoxItem3.FormatStyle.Alpha = 0
        UIComboBoxItem3.IsSeparator = False
        UIComboBoxItem3.Text = "Marchio"
        UIComboBoxItem3.Value = "Marchio"
        UIComboBoxItem4.FormatStyle.Alpha = 0
        UIComboBoxItem4.IsSeparator = False
        UIComboBoxItem4.Text = "Fascia"
        UIComboBoxItem4.Value = "Fascia"
        UIComboBoxItem5.FormatStyle.Alpha = 0
        UIComboBoxItem5.IsSeparator = False
        UIComboBoxItem5.Text = "Reparto"
        UIComboBoxItem5.Value = "Reparto"
        UIComboBoxItem6.FormatStyle.Alpha = 0
        UIComboBoxItem6.IsSeparator = False
        UIComboBoxItem6.Text = "Gruppo"
        UIComboBoxItem6.Value = "Gruppo"
        UIComboBoxItem7.FormatStyle.Alpha = 0
        UIComboBoxItem7.IsSeparator = False
        UIComboBoxItem7.Text = "Famiglia"
        UIComboBoxItem7.Value = "Famiglia"
        UIComboBoxItem8.FormatStyle.Alpha = 0
        UIComboBoxItem8.IsSeparator = False
        UIComboBoxItem8.Text = "Articolo"
        UIComboBoxItem8.Value = "Articolo"
        Me.cmbDettaglioFinoA.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UIComboBoxItem1, UIComboBoxItem2, UIComboBoxItem3, UIComboBoxItem4, UIComboBoxItem5, UIComboBoxItem6, UIComboBoxItem7, UIComboBoxItem8})
        Me.cmbDettaglioFinoA.Location = New System.Drawing.Point(116, 104)
        Me.cmbDettaglioFinoA.Name = "cmbDettaglioFinoA"
        Me.cmbDettaglioFinoA.Size = New System.Drawing.Size(132, 20)
        Me.cmbDettaglioFinoA.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(9, 108)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 13)
        Me.Label3.TabIndex = 91
        Me.Label3.Text = "Con dettaglio fino a "
        '
        'btnFiltri
        '
        Me.btnFiltri.Image = My.Resources.Resources.search_24
        Me.btnFiltri.ImageHorizontalAlignment = Janus.Windows.EditControls.ImageHorizontalAlignment.Far
        Me.btnFiltri.ImageSize = New System.Drawing.Size(20, 20)
        Me.btnFiltri.Location = New System.Drawing.Point(474, 104)
        Me.btnFiltri.Name = "btnFiltri"
        Me.btnFiltri.Size = New System.Drawing.Size(99, 27)
        Me.btnFiltri.TabIndex = 5
        Me.btnFiltri.Text = "Apri filtri"
        Me.btnFiltri.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkIncludiFiltri
        '
        Me.chkIncludiFiltri.Location = New System.Drawing.Point(342, 108)
        Me.chkIncludiFiltri.Name = "chkIncludiFiltri"
        Me.chkIncludiFiltri.Size = New System.Drawing.Size(126, 20)
        Me.chkIncludiFiltri.TabIndex = 4
        Me.chkIncludiFiltri.Text = "Usa i filtri di stampa"
        '
        'dtaAData
        '
        Me.dtaAData.BorderStyle = Janus.Windows.CalendarCombo.BorderStyle.FlatOuterBold
        Me.dtaAData.Checked = False
        Me.dtaAData.Location = New System.Drawing.Point(131, 50)
        Me.dtaAData.Name = "dtaAData"
        Me.dtaAData.ShowCheckBox = True
        Me.dtaAData.Size = New System.Drawing.Size(117, 20)
        Me.dtaAData.TabIndex = 1
        Me.dtaAData.TodayButtonText = "Oggi"
        '
        'dtaDaData
        '
        Me.dtaDaData.BorderStyle = Janus.Windows.CalendarCombo.BorderStyle.FlatOuterBold
        Me.dtaDaData.Checked = False
        Me.dtaDaData.Location = New System.Drawing.Point(131, 24)
        Me.dtaDaData.Name = "dtaDaData"
        Me.dtaDaData.ShowCheckBox = True
        Me.dtaDaData.Size = New System.Drawing.Size(117, 20)
        Me.dtaDaData.TabIndex = 0
        Me.dtaDaData.TodayButtonText = "Oggi"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Alla data"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Dalla data"
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(508, 402)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 27)
        Me.btnAnnulla.TabIndex = 1
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(403, 402)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 27)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.uiMainPanel.Id = New System.Guid("f38dd1ab-340f-49ce-83ac-330bc2eeacb0")
        Me.UiPanelManager1.Panels.Add(Me.uiMainPanel)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("f38dd1ab-340f-49ce-83ac-330bc2eeacb0"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(626, 440), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("f38dd1ab-340f-49ce-83ac-330bc2eeacb0"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiMainPanel
        '
        Me.uiMainPanel.AutoHideButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiMainPanel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiMainPanel.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiMainPanel.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.ApplicationInBackColor
        Me.uiMainPanel.InnerContainer = Me.uiMainPanelContainer
        Me.uiMainPanel.Location = New System.Drawing.Point(3, 3)
        Me.uiMainPanel.Name = "uiMainPanel"
        Me.uiMainPanel.Size = New System.Drawing.Size(626, 440)
        Me.uiMainPanel.TabIndex = 4
        Me.uiMainPanel.Text = "Main"
        '
        'uiMainPanelContainer
        '
        Me.uiMainPanelContainer.Controls.Add(Me.grdClienti)
        Me.uiMainPanelContainer.Controls.Add(Me.btnAnnulla)
        Me.uiMainPanelContainer.Controls.Add(Me.btnOK)
        Me.uiMainPanelContainer.Controls.Add(Me.GroupBox1)
        Me.uiMainPanelContainer.Location = New System.Drawing.Point(1, 1)
        Me.uiMainPanelContainer.Name = "uiMainPanelContainer"
        Me.uiMainPanelContainer.Size = New System.Drawing.Size(624, 438)
        Me.uiMainPanelContainer.TabIndex = 0
        '
        'grdClienti
        '
        Me.grdClienti.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdClienti.ColumnAutoResize = True
        grdClienti_DesignTimeLayout.LayoutString = resources.GetString("grdClienti_DesignTimeLayout.LayoutString")
        Me.grdClienti.DesignTimeLayout = grdClienti_DesignTimeLayout
        Me.grdClienti.EmptyRows = True
        Me.grdClienti.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grdClienti.GroupByBoxVisible = False
        Me.grdClienti.HeaderFormatStyle.TextAlignment = Janus.Windows.GridEX.TextAlignment.Near
        Me.grdClienti.Location = New System.Drawing.Point(8, 173)
        Me.grdClienti.Name = "grdClienti"
        Me.grdClienti.Size = New System.Drawing.Size(608, 216)
        Me.grdClienti.TabIndex = 2
        '
        'frmStampaVenditeCard
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(632, 446)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiMainPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmStampaVenditeCard"
        Me.Text = "Statistica Venduto per Cliente"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiMainPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiMainPanel.ResumeLayout(False)
        Me.uiMainPanelContainer.ResumeLayout(False)
        CType(Me.grdClienti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiMainPanel As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiMainPanelContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents dtaAData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents dtaDaData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents chkIncludiFiltri As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents btnFiltri As Janus.Windows.EditControls.UIButton
    Friend WithEvents chkDettaglio As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents cmbDettaglioFinoA As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents grdClienti As Janus.Windows.GridEX.GridEX
    Friend WithEvents cmbOrdinamento As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents chkCmbGruppi As Janus.Windows.GridEX.EditControls.CheckedComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
