<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStampaStatisticaPiuVenduto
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
        Dim Label1 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStampaStatisticaPiuVenduto))
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiPanel0 = New Janus.Windows.UI.Dock.UIPanel
        Me.uiPanel0Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.grdNegozi = New Janus.Windows.GridEX.GridEX
        Me.btnOK = New Janus.Windows.EditControls.UIButton
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton
        Me.gFiltro = New Janus.Windows.EditControls.UIGroupBox
        Me.dtaDaData = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.btnFiltri = New Janus.Windows.EditControls.UIButton
        Me.optCrescente = New Janus.Windows.EditControls.UIRadioButton
        Me.chkIncludiFiltri = New Janus.Windows.EditControls.UICheckBox
        Me.optDescrescente = New Janus.Windows.EditControls.UIRadioButton
        Me.chkTgColore = New Janus.Windows.EditControls.UICheckBox
        Me.cmbOrdinamento = New Janus.Windows.EditControls.UIComboBox
        Me.dtaAData = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtVenduto = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.optStampaCompleta = New Janus.Windows.EditControls.UIRadioButton
        Me.optStampaStagione = New Janus.Windows.EditControls.UIRadioButton
        Me.cmbStagione = New Janus.Windows.EditControls.UIComboBox
        Me.lblNumeroRighe = New System.Windows.Forms.Label
        Me.txtNumeroRighe = New Janus.Windows.GridEX.EditControls.NumericEditBox
        IDOperatore = New System.Windows.Forms.Label
        Label1 = New System.Windows.Forms.Label
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanel0.SuspendLayout()
        Me.uiPanel0Container.SuspendLayout()
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gFiltro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gFiltro.SuspendLayout()
        Me.SuspendLayout()
        '
        'IDOperatore
        '
        IDOperatore.AutoSize = True
        IDOperatore.BackColor = System.Drawing.Color.Transparent
        IDOperatore.Location = New System.Drawing.Point(9, 70)
        IDOperatore.Name = "IDOperatore"
        IDOperatore.Size = New System.Drawing.Size(73, 13)
        IDOperatore.TabIndex = 27
        IDOperatore.Text = "Fino alla data:"
        '
        'Label1
        '
        Label1.AutoSize = True
        Label1.BackColor = System.Drawing.Color.Transparent
        Label1.Location = New System.Drawing.Point(9, 32)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(58, 13)
        Label1.TabIndex = 88
        Label1.Text = "Dalla data:"
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.uiPanel0.Id = New System.Guid("04a73ab7-4316-42f5-a283-8a4915af572e")
        Me.UiPanelManager1.Panels.Add(Me.uiPanel0)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("04a73ab7-4316-42f5-a283-8a4915af572e"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(626, 440), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("9586c95f-d84b-4f76-ad5f-4c7ae8dd56ee"), New System.Drawing.Point(176, 232), New System.Drawing.Size(200, 200), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("04a73ab7-4316-42f5-a283-8a4915af572e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiPanel0
        '
        Me.uiPanel0.AutoHideButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanel0.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanel0.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanel0.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormatStyle
        Me.uiPanel0.InnerContainer = Me.uiPanel0Container
        Me.uiPanel0.Location = New System.Drawing.Point(3, 3)
        Me.uiPanel0.Name = "uiPanel0"
        Me.uiPanel0.Size = New System.Drawing.Size(626, 440)
        Me.uiPanel0.TabIndex = 4
        Me.uiPanel0.Text = "Impostazioni Generali"
        '
        'uiPanel0Container
        '
        Me.uiPanel0Container.Controls.Add(Me.grdNegozi)
        Me.uiPanel0Container.Controls.Add(Me.btnOK)
        Me.uiPanel0Container.Controls.Add(Me.btnAnnulla)
        Me.uiPanel0Container.Controls.Add(Me.gFiltro)
        Me.uiPanel0Container.Controls.Add(Me.optStampaCompleta)
        Me.uiPanel0Container.Controls.Add(Me.optStampaStagione)
        Me.uiPanel0Container.Controls.Add(Me.cmbStagione)
        Me.uiPanel0Container.Controls.Add(Me.lblNumeroRighe)
        Me.uiPanel0Container.Controls.Add(Me.txtNumeroRighe)
        Me.uiPanel0Container.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uiPanel0Container.Location = New System.Drawing.Point(1, 1)
        Me.uiPanel0Container.Name = "uiPanel0Container"
        Me.uiPanel0Container.Size = New System.Drawing.Size(624, 438)
        Me.uiPanel0Container.TabIndex = 0
        '
        'grdNegozi
        '
        Me.grdNegozi.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Trasci" & _
            "na qui la testata di una colonna per raggruppare per la colonna</GroupByBoxInfo><" & _
            "/LocalizableData>"
        Me.grdNegozi.ColumnAutoResize = True
        grdNegozi_DesignTimeLayout.LayoutString = resources.GetString("grdNegozi_DesignTimeLayout.LayoutString")
        Me.grdNegozi.DesignTimeLayout = grdNegozi_DesignTimeLayout
        Me.grdNegozi.DynamicFiltering = True
        Me.grdNegozi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdNegozi.GroupByBoxVisible = False
        Me.grdNegozi.HideSelection = Janus.Windows.GridEX.HideSelection.HighlightInactive
        Me.grdNegozi.Location = New System.Drawing.Point(8, 161)
        Me.grdNegozi.Name = "grdNegozi"
        Me.grdNegozi.Size = New System.Drawing.Size(608, 227)
        Me.grdNegozi.TabIndex = 32
        Me.grdNegozi.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'btnOK
        '
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(400, 403)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 24)
        Me.btnOK.TabIndex = 20
        Me.btnOK.Text = "OK"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnAnnulla
        '
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(505, 403)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 24)
        Me.btnAnnulla.TabIndex = 21
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'gFiltro
        '
        Me.gFiltro.BackColor = System.Drawing.Color.Transparent
        Me.gFiltro.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.gFiltro.Controls.Add(Me.dtaDaData)
        Me.gFiltro.Controls.Add(Label1)
        Me.gFiltro.Controls.Add(Me.btnFiltri)
        Me.gFiltro.Controls.Add(Me.optCrescente)
        Me.gFiltro.Controls.Add(Me.chkIncludiFiltri)
        Me.gFiltro.Controls.Add(Me.optDescrescente)
        Me.gFiltro.Controls.Add(Me.chkTgColore)
        Me.gFiltro.Controls.Add(Me.cmbOrdinamento)
        Me.gFiltro.Controls.Add(Me.dtaAData)
        Me.gFiltro.Controls.Add(Me.Label2)
        Me.gFiltro.Controls.Add(Me.txtVenduto)
        Me.gFiltro.Controls.Add(Me.Label3)
        Me.gFiltro.Controls.Add(IDOperatore)
        Me.gFiltro.Location = New System.Drawing.Point(8, 8)
        Me.gFiltro.Name = "gFiltro"
        Me.gFiltro.Size = New System.Drawing.Size(608, 139)
        Me.gFiltro.TabIndex = 19
        Me.gFiltro.Text = "Filtri stampa"
        '
        'dtaDaData
        '
        Me.dtaDaData.Checked = False
        '
        '
        '
        Me.dtaDaData.DropDownCalendar.Name = ""
        Me.dtaDaData.Location = New System.Drawing.Point(92, 28)
        Me.dtaDaData.Name = "dtaDaData"
        Me.dtaDaData.ShowCheckBox = True
        Me.dtaDaData.Size = New System.Drawing.Size(116, 20)
        Me.dtaDaData.TabIndex = 89
        Me.dtaDaData.TodayButtonText = "Oggi"
        '
        'btnFiltri
        '
        Me.btnFiltri.Image = My.Resources.Resources.search
        Me.btnFiltri.ImageHorizontalAlignment = Janus.Windows.EditControls.ImageHorizontalAlignment.Far
        Me.btnFiltri.ImageSize = New System.Drawing.Size(20, 20)
        Me.btnFiltri.Location = New System.Drawing.Point(415, 108)
        Me.btnFiltri.Name = "btnFiltri"
        Me.btnFiltri.Size = New System.Drawing.Size(75, 24)
        Me.btnFiltri.TabIndex = 87
        Me.btnFiltri.Text = "Apri filtri"
        Me.btnFiltri.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'optCrescente
        '
        Me.optCrescente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optCrescente.Location = New System.Drawing.Point(496, 36)
        Me.optCrescente.Name = "optCrescente"
        Me.optCrescente.Size = New System.Drawing.Size(70, 20)
        Me.optCrescente.TabIndex = 13
        Me.optCrescente.Text = "Crescente"
        '
        'chkIncludiFiltri
        '
        Me.chkIncludiFiltri.Location = New System.Drawing.Point(273, 110)
        Me.chkIncludiFiltri.Name = "chkIncludiFiltri"
        Me.chkIncludiFiltri.Size = New System.Drawing.Size(110, 20)
        Me.chkIncludiFiltri.TabIndex = 45
        Me.chkIncludiFiltri.Text = "Usa i filtri di stampa"
        '
        'optDescrescente
        '
        Me.optDescrescente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optDescrescente.Checked = True
        Me.optDescrescente.Location = New System.Drawing.Point(496, 19)
        Me.optDescrescente.Name = "optDescrescente"
        Me.optDescrescente.Size = New System.Drawing.Size(90, 20)
        Me.optDescrescente.TabIndex = 12
        Me.optDescrescente.TabStop = True
        Me.optDescrescente.Text = "Descrescente"
        '
        'chkTgColore
        '
        Me.chkTgColore.Location = New System.Drawing.Point(12, 108)
        Me.chkTgColore.Name = "chkTgColore"
        Me.chkTgColore.Size = New System.Drawing.Size(200, 20)
        Me.chkTgColore.TabIndex = 5
        Me.chkTgColore.Text = "Con dettaglio taglia colore"
        '
        'cmbOrdinamento
        '
        Me.cmbOrdinamento.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbOrdinamento.Location = New System.Drawing.Point(310, 28)
        Me.cmbOrdinamento.Name = "cmbOrdinamento"
        Me.cmbOrdinamento.Size = New System.Drawing.Size(180, 20)
        Me.cmbOrdinamento.TabIndex = 3
        '
        'dtaAData
        '
        Me.dtaAData.Checked = False
        '
        '
        '
        Me.dtaAData.DropDownCalendar.Name = ""
        Me.dtaAData.Location = New System.Drawing.Point(92, 66)
        Me.dtaAData.Name = "dtaAData"
        Me.dtaAData.ShowCheckBox = True
        Me.dtaAData.Size = New System.Drawing.Size(116, 20)
        Me.dtaAData.TabIndex = 30
        Me.dtaAData.TodayButtonText = "Oggi"
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(232, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Ordinato per:"
        '
        'txtVenduto
        '
        Me.txtVenduto.DecimalDigits = 0
        Me.txtVenduto.Location = New System.Drawing.Point(436, 66)
        Me.txtVenduto.Name = "txtVenduto"
        Me.txtVenduto.Size = New System.Drawing.Size(54, 20)
        Me.txtVenduto.TabIndex = 1
        Me.txtVenduto.Text = "0"
        Me.txtVenduto.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(232, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(139, 13)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Quantità minima venduta > :"
        '
        'optStampaCompleta
        '
        Me.optStampaCompleta.Checked = True
        Me.optStampaCompleta.Location = New System.Drawing.Point(8, 405)
        Me.optStampaCompleta.Name = "optStampaCompleta"
        Me.optStampaCompleta.Size = New System.Drawing.Size(75, 20)
        Me.optStampaCompleta.TabIndex = 33
        Me.optStampaCompleta.TabStop = True
        Me.optStampaCompleta.Text = "Per data"
        '
        'optStampaStagione
        '
        Me.optStampaStagione.Location = New System.Drawing.Point(85, 405)
        Me.optStampaStagione.Name = "optStampaStagione"
        Me.optStampaStagione.Size = New System.Drawing.Size(90, 20)
        Me.optStampaStagione.TabIndex = 34
        Me.optStampaStagione.Text = "Per stagione"
        '
        'cmbStagione
        '
        Me.cmbStagione.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbStagione.Enabled = False
        Me.cmbStagione.Location = New System.Drawing.Point(178, 405)
        Me.cmbStagione.Name = "cmbStagione"
        Me.cmbStagione.Size = New System.Drawing.Size(70, 20)
        Me.cmbStagione.TabIndex = 35
        '
        'lblNumeroRighe
        '
        Me.lblNumeroRighe.AutoSize = True
        Me.lblNumeroRighe.Location = New System.Drawing.Point(256, 409)
        Me.lblNumeroRighe.Name = "lblNumeroRighe"
        Me.lblNumeroRighe.Size = New System.Drawing.Size(80, 13)
        Me.lblNumeroRighe.TabIndex = 36
        Me.lblNumeroRighe.Text = "Righe per negozio"
        '
        'txtNumeroRighe
        '
        Me.txtNumeroRighe.DecimalDigits = 0
        Me.txtNumeroRighe.Location = New System.Drawing.Point(350, 405)
        Me.txtNumeroRighe.Name = "txtNumeroRighe"
        Me.txtNumeroRighe.Size = New System.Drawing.Size(40, 20)
        Me.txtNumeroRighe.TabIndex = 37
        Me.txtNumeroRighe.Text = "0"
        Me.txtNumeroRighe.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'frmStampaStatisticaPiuVenduto
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(632, 446)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiPanel0)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStampaStatisticaPiuVenduto"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Stampa Statistiche sul Più Venduto"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanel0.ResumeLayout(False)
        Me.uiPanel0Container.ResumeLayout(False)
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gFiltro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gFiltro.ResumeLayout(False)
        Me.gFiltro.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiPanel0 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel0Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents gFiltro As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents txtVenduto As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtaAData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmbOrdinamento As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents chkTgColore As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents grdNegozi As Janus.Windows.GridEX.GridEX
    Friend WithEvents optCrescente As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optDescrescente As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents chkIncludiFiltri As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents btnFiltri As Janus.Windows.EditControls.UIButton
    Friend WithEvents dtaDaData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents optStampaCompleta As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optStampaStagione As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents cmbStagione As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents lblNumeroRighe As System.Windows.Forms.Label
    Friend WithEvents txtNumeroRighe As Janus.Windows.GridEX.EditControls.NumericEditBox
End Class
