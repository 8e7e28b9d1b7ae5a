<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStampaOrdinatoCaricato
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
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager
        Dim UIComboBoxItem1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Dim UIComboBoxItem2 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Dim UIComboBoxItem3 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        GridEXLayout1 = New Janus.Windows.GridEX.GridEXLayout
        resources = New System.ComponentModel.ComponentResourceManager(GetType(frmStampaOrdinatoCaricato))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.optCrescente = New Janus.Windows.EditControls.UIRadioButton
        Me.btnFiltri = New Janus.Windows.EditControls.UIButton
        Me.optDescrescente = New Janus.Windows.EditControls.UIRadioButton
        Me.dtaAData = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkIncludiFiltri = New Janus.Windows.EditControls.UICheckBox
        Me.cmbOrdinaPer = New Janus.Windows.EditControls.UIComboBox
        Me.dtaDaData = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbStagione = New Janus.Windows.EditControls.UIComboBox
        Me.lblStagione = New System.Windows.Forms.Label
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiMain = New Janus.Windows.UI.Dock.UIPanel
        Me.uiMainContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton
        Me.btnOK = New Janus.Windows.EditControls.UIButton
        Me.grdNegozi = New Janus.Windows.GridEX.GridEX
        Me.gbTipoStampa = New System.Windows.Forms.GroupBox
        Me.optStampaArticolo = New Janus.Windows.EditControls.UIRadioButton
        Me.optStampaTagliaColore = New Janus.Windows.EditControls.UIRadioButton
        Me.optStampaFascia = New Janus.Windows.EditControls.UIRadioButton
        Me.GroupBox1.SuspendLayout()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiMain.SuspendLayout()
        Me.uiMainContainer.SuspendLayout()
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTipoStampa.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.optCrescente)
        Me.GroupBox1.Controls.Add(Me.btnFiltri)
        Me.GroupBox1.Controls.Add(Me.optDescrescente)
        Me.GroupBox1.Controls.Add(Me.dtaAData)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.chkIncludiFiltri)
        Me.GroupBox1.Controls.Add(Me.cmbOrdinaPer)
        Me.GroupBox1.Controls.Add(Me.dtaDaData)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cmbStagione)
        Me.GroupBox1.Controls.Add(Me.lblStagione)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 9)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(609, 121)
        Me.GroupBox1.TabIndex = 30
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Visualizza gli ordini della stagione: "
        '
        'optCrescente
        '
        Me.optCrescente.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optCrescente.Location = New System.Drawing.Point(510, 38)
        Me.optCrescente.Name = "optCrescente"
        Me.optCrescente.Size = New System.Drawing.Size(70, 20)
        Me.optCrescente.TabIndex = 11
        Me.optCrescente.Text = "Crescente"
        '
        'btnFiltri
        '
        Me.btnFiltri.Image = My.Resources.Resources.search_24
        Me.btnFiltri.ImageHorizontalAlignment = Janus.Windows.EditControls.ImageHorizontalAlignment.Near
        Me.btnFiltri.ImageSize = New System.Drawing.Size(20, 20)
        Me.btnFiltri.Location = New System.Drawing.Point(429, 87)
        Me.btnFiltri.Name = "btnFiltri"
        Me.btnFiltri.Size = New System.Drawing.Size(75, 24)
        Me.btnFiltri.TabIndex = 86
        Me.btnFiltri.Text = "Apri filtri"
        Me.btnFiltri.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'optDescrescente
        '
        Me.optDescrescente.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.optDescrescente.Checked = True
        Me.optDescrescente.Location = New System.Drawing.Point(510, 21)
        Me.optDescrescente.Name = "optDescrescente"
        Me.optDescrescente.Size = New System.Drawing.Size(93, 20)
        Me.optDescrescente.TabIndex = 10
        Me.optDescrescente.TabStop = True
        Me.optDescrescente.Text = "Decrescente"
        '
        'dtaAData
        '
        Me.dtaAData.Checked = False
        Me.dtaAData.Location = New System.Drawing.Point(75, 56)
        Me.dtaAData.Name = "dtaAData"
        Me.dtaAData.ShowCheckBox = True
        Me.dtaAData.Size = New System.Drawing.Size(124, 20)
        Me.dtaAData.TabIndex = 94
        Me.dtaAData.TodayButtonText = "Oggi"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(287, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Ordina per:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkIncludiFiltri
        '
        Me.chkIncludiFiltri.Location = New System.Drawing.Point(290, 90)
        Me.chkIncludiFiltri.Name = "chkIncludiFiltri"
        Me.chkIncludiFiltri.Size = New System.Drawing.Size(129, 20)
        Me.chkIncludiFiltri.TabIndex = 16
        Me.chkIncludiFiltri.Text = "Usa i filtri di stampa"
        '
        'cmbOrdinaPer
        '
        Me.cmbOrdinaPer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbOrdinaPer.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbOrdinaPer.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbOrdinaPer.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        UIComboBoxItem1.FormatStyle.Alpha = 0
        UIComboBoxItem1.IsSeparator = False
        UIComboBoxItem1.Text = "Ordinato"
        UIComboBoxItem1.Value = "Ordinato"
        UIComboBoxItem2.FormatStyle.Alpha = 0
        UIComboBoxItem2.IsSeparator = False
        UIComboBoxItem2.Text = "Caricato"
        UIComboBoxItem2.Value = "PL"
        UIComboBoxItem3.FormatStyle.Alpha = 0
        UIComboBoxItem3.IsSeparator = False
        UIComboBoxItem3.Text = "Differenza"
        UIComboBoxItem3.Value = "Differenza"
        Me.cmbOrdinaPer.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UIComboBoxItem1, UIComboBoxItem2, UIComboBoxItem3})
        Me.cmbOrdinaPer.Location = New System.Drawing.Point(349, 26)
        Me.cmbOrdinaPer.Name = "cmbOrdinaPer"
        Me.cmbOrdinaPer.Size = New System.Drawing.Size(155, 21)
        Me.cmbOrdinaPer.TabIndex = 8
        Me.cmbOrdinaPer.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'dtaDaData
        '
        Me.dtaDaData.Checked = False
        Me.dtaDaData.Location = New System.Drawing.Point(75, 26)
        Me.dtaDaData.Name = "dtaDaData"
        Me.dtaDaData.ShowCheckBox = True
        Me.dtaDaData.Size = New System.Drawing.Size(124, 20)
        Me.dtaDaData.TabIndex = 93
        Me.dtaDaData.TodayButtonText = "Oggi"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 92
        Me.Label2.Text = "Alla data"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 91
        Me.Label3.Text = "Dalla data"
        '
        'cmbStagione
        '
        Me.cmbStagione.Location = New System.Drawing.Point(75, 91)
        Me.cmbStagione.Name = "cmbStagione"
        Me.cmbStagione.Size = New System.Drawing.Size(125, 20)
        Me.cmbStagione.TabIndex = 90
        '
        'lblStagione
        '
        Me.lblStagione.AutoSize = True
        Me.lblStagione.Location = New System.Drawing.Point(13, 95)
        Me.lblStagione.Name = "lblStagione"
        Me.lblStagione.Size = New System.Drawing.Size(49, 13)
        Me.lblStagione.TabIndex = 89
        Me.lblStagione.Text = "Stagione"
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.uiMain.Id = New System.Guid("44948a9a-324d-4590-ad94-5eaa814ab7d5")
        Me.UiPanelManager1.Panels.Add(Me.uiMain)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("44948a9a-324d-4590-ad94-5eaa814ab7d5"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(626, 440), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("44948a9a-324d-4590-ad94-5eaa814ab7d5"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiMain
        '
        Me.uiMain.AutoHideButtonVisible = Janus.Windows.UI.InheritableBoolean.True
        Me.uiMain.CaptionVisible = Janus.Windows.UI.InheritableBoolean.True
        Me.uiMain.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.True
        Me.uiMain.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormStyle
        Me.uiMain.InnerContainer = Me.uiMainContainer
        Me.uiMain.Location = New System.Drawing.Point(3, 3)
        Me.uiMain.Name = "uiMain"
        Me.uiMain.Size = New System.Drawing.Size(626, 440)
        Me.uiMain.TabIndex = 4
        Me.uiMain.Text = "Main"
        '
        'uiMainContainer
        '
        Me.uiMainContainer.Controls.Add(Me.btnAnnulla)
        Me.uiMainContainer.Controls.Add(Me.btnOK)
        Me.uiMainContainer.Controls.Add(Me.grdNegozi)
        Me.uiMainContainer.Controls.Add(Me.gbTipoStampa)
        Me.uiMainContainer.Controls.Add(Me.GroupBox1)
        Me.uiMainContainer.Location = New System.Drawing.Point(1, 1)
        Me.uiMainContainer.Name = "uiMainContainer"
        Me.uiMainContainer.Size = New System.Drawing.Size(624, 438)
        Me.uiMainContainer.TabIndex = 0
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(517, 403)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 23)
        Me.btnAnnulla.TabIndex = 34
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(412, 403)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 23)
        Me.btnOK.TabIndex = 33
        Me.btnOK.Text = "OK"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'grdNegozi
        '
        Me.grdNegozi.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdNegozi.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Trasci" & _
            "na qui la testata di una colonna per raggruppare per la colonna</GroupByBoxInfo></" & _
            "LocalizableData>"
        Me.grdNegozi.ColumnAutoResize = True
        GridEXLayout1.LayoutString = resources.GetString("grdNegozi_DesignTimeLayout.LayoutString")
        Me.grdNegozi.DesignTimeLayout = GridEXLayout1
        Me.grdNegozi.DynamicFiltering = True
        Me.grdNegozi.GroupByBoxVisible = False
        Me.grdNegozi.HideSelection = Janus.Windows.GridEX.HideSelection.HighlightInactive
        Me.grdNegozi.Location = New System.Drawing.Point(8, 143)
        Me.grdNegozi.Name = "grdNegozi"
        Me.grdNegozi.Size = New System.Drawing.Size(608, 174)
        Me.grdNegozi.TabIndex = 31
        Me.grdNegozi.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'gbTipoStampa
        '
        Me.gbTipoStampa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbTipoStampa.BackColor = System.Drawing.Color.Transparent
        Me.gbTipoStampa.Controls.Add(Me.optStampaArticolo)
        Me.gbTipoStampa.Controls.Add(Me.optStampaTagliaColore)
        Me.gbTipoStampa.Controls.Add(Me.optStampaFascia)
        Me.gbTipoStampa.Location = New System.Drawing.Point(8, 321)
        Me.gbTipoStampa.Name = "gbTipoStampa"
        Me.gbTipoStampa.Size = New System.Drawing.Size(608, 69)
        Me.gbTipoStampa.TabIndex = 32
        Me.gbTipoStampa.TabStop = False
        Me.gbTipoStampa.Text = "Seleziona il tipo di stampa "
        '
        'optStampaArticolo
        '
        Me.optStampaArticolo.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.optStampaArticolo.Checked = True
        Me.optStampaArticolo.Image = My.Resources.Resources.Articoli_32
        Me.optStampaArticolo.ImageSize = New System.Drawing.Size(32, 32)
        Me.optStampaArticolo.Location = New System.Drawing.Point(227, 19)
        Me.optStampaArticolo.Name = "optStampaArticolo"
        Me.optStampaArticolo.Size = New System.Drawing.Size(147, 43)
        Me.optStampaArticolo.TabIndex = 32
        Me.optStampaArticolo.TabStop = True
        Me.optStampaArticolo.Text = "Per &Articolo"
        Me.optStampaArticolo.TextAlignment = Janus.Windows.EditControls.TextAlignment.Far
        Me.optStampaArticolo.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'optStampaTagliaColore
        '
        Me.optStampaTagliaColore.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optStampaTagliaColore.Image = My.Resources.Resources.TaglieColori_32
        Me.optStampaTagliaColore.ImageSize = New System.Drawing.Size(32, 32)
        Me.optStampaTagliaColore.Location = New System.Drawing.Point(403, 20)
        Me.optStampaTagliaColore.Name = "optStampaTagliaColore"
        Me.optStampaTagliaColore.Size = New System.Drawing.Size(147, 43)
        Me.optStampaTagliaColore.TabIndex = 31
        Me.optStampaTagliaColore.Text = "Per &Taglia/Colore"
        Me.optStampaTagliaColore.TextAlignment = Janus.Windows.EditControls.TextAlignment.Far
        Me.optStampaTagliaColore.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'optStampaFascia
        '
        Me.optStampaFascia.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.optStampaFascia.Icon = CType(resources.GetObject("optStampaFascia.Icon"), System.Drawing.Icon)
        Me.optStampaFascia.ImageSize = New System.Drawing.Size(32, 32)
        Me.optStampaFascia.Location = New System.Drawing.Point(51, 19)
        Me.optStampaFascia.Name = "optStampaFascia"
        Me.optStampaFascia.Size = New System.Drawing.Size(147, 43)
        Me.optStampaFascia.TabIndex = 30
        Me.optStampaFascia.Text = "Per &Fascia"
        Me.optStampaFascia.TextAlignment = Janus.Windows.EditControls.TextAlignment.Far
        Me.optStampaFascia.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'frmStampaOrdinatoCaricato
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(632, 446)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmStampaOrdinatoCaricato"
        Me.Text = "Stampa Ordinato - Caricato"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiMain.ResumeLayout(False)
        Me.uiMainContainer.ResumeLayout(False)
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTipoStampa.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiMain As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiMainContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents grdNegozi As Janus.Windows.GridEX.GridEX
    Friend WithEvents gbTipoStampa As System.Windows.Forms.GroupBox
    Friend WithEvents optStampaArticolo As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optStampaTagliaColore As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optStampaFascia As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents optDescrescente As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbOrdinaPer As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents optCrescente As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents chkIncludiFiltri As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents btnFiltri As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmbStagione As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents lblStagione As System.Windows.Forms.Label
    Friend WithEvents dtaAData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents dtaDaData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
