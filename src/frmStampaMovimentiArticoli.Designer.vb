<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStampaMovimentiArticoli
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
        Dim grdNegozi_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim Resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStampaMovimentiArticoli))
        Dim UIComboBoxItem1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Dim UIComboBoxItem2 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Dim UIComboBoxItem3 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiPanel0 = New Janus.Windows.UI.Dock.UIPanel
        Me.uiPanel0Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.optStampaArticolo = New Janus.Windows.EditControls.UIRadioButton
        Me.optStampaTagliaColore = New Janus.Windows.EditControls.UIRadioButton
        Me.optStampaMarchio = New Janus.Windows.EditControls.UIRadioButton
        Me.gPeriodo = New Janus.Windows.EditControls.UIGroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbOrdinaPer = New Janus.Windows.EditControls.UIComboBox
        Me.chkPerData = New Janus.Windows.EditControls.UICheckBox
        Me.btnFiltri = New Janus.Windows.EditControls.UIButton
        Me.chkIncludiFiltri = New Janus.Windows.EditControls.UICheckBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.dtaAData = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label9 = New System.Windows.Forms.Label
        Me.dtaDaData = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.gArticoliStagione = New Janus.Windows.EditControls.UIGroupBox
        Me.chkCarichiScarichi = New Janus.Windows.EditControls.UICheckBox
        Me.chkScontrini = New Janus.Windows.EditControls.UICheckBox
        Me.chkRettifiche = New Janus.Windows.EditControls.UICheckBox
        Me.chkOmaggio = New Janus.Windows.EditControls.UICheckBox
        Me.chkReso = New Janus.Windows.EditControls.UICheckBox
        Me.chkVendita = New Janus.Windows.EditControls.UICheckBox
        Me.chkScarico = New Janus.Windows.EditControls.UICheckBox
        Me.chkCarico = New Janus.Windows.EditControls.UICheckBox
        Me.chkPackingList = New Janus.Windows.EditControls.UICheckBox
        Me.btnOK = New Janus.Windows.EditControls.UIButton
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton
        Me.grdNegozi = New Janus.Windows.GridEX.GridEX
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanel0.SuspendLayout()
        Me.uiPanel0Container.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.gPeriodo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gPeriodo.SuspendLayout()
        CType(Me.gArticoliStagione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gArticoliStagione.SuspendLayout()
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.uiPanel0.Id = New System.Guid("0227362b-4f08-4902-9cd4-e3bb964164d3")
        Me.UiPanelManager1.Panels.Add(Me.uiPanel0)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("0227362b-4f08-4902-9cd4-e3bb964164d3"), Janus.Windows.UI.Dock.PanelDockStyle.Left, New System.Drawing.Size(637, 475), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("0227362b-4f08-4902-9cd4-e3bb964164d3"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiPanel0
        '
        Me.uiPanel0.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[True]
        Me.uiPanel0.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormStyle
        Me.uiPanel0.InnerContainer = Me.uiPanel0Container
        Me.uiPanel0.Location = New System.Drawing.Point(3, 3)
        Me.uiPanel0.Name = "uiPanel0"
        Me.uiPanel0.Size = New System.Drawing.Size(637, 475)
        Me.uiPanel0.TabIndex = 0
        Me.uiPanel0.Text = "Panel 0"
        '
        'uiPanel0Container
        '
        Me.uiPanel0Container.Controls.Add(Me.GroupBox2)
        Me.uiPanel0Container.Controls.Add(Me.gPeriodo)
        Me.uiPanel0Container.Controls.Add(Me.gArticoliStagione)
        Me.uiPanel0Container.Controls.Add(Me.btnOK)
        Me.uiPanel0Container.Controls.Add(Me.btnAnnulla)
        Me.uiPanel0Container.Controls.Add(Me.grdNegozi)
        Me.uiPanel0Container.Location = New System.Drawing.Point(1, 1)
        Me.uiPanel0Container.Name = "uiPanel0Container"
        Me.uiPanel0Container.Size = New System.Drawing.Size(631, 473)
        Me.uiPanel0Container.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.optStampaArticolo)
        Me.GroupBox2.Controls.Add(Me.optStampaTagliaColore)
        Me.GroupBox2.Controls.Add(Me.optStampaMarchio)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 360)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(608, 69)
        Me.GroupBox2.TabIndex = 40
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Seleziona il tipo di stampa "
        '
        'optStampaArticolo
        '
        Me.optStampaArticolo.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.optStampaArticolo.Checked = True
        Me.optStampaArticolo.Image = My.Resources.Resources.Articoli_32
        Me.optStampaArticolo.ImageSize = New System.Drawing.Size(32, 32)
        Me.optStampaArticolo.Location = New System.Drawing.Point(235, 20)
        Me.optStampaArticolo.Name = "optStampaArticolo"
        Me.optStampaArticolo.Size = New System.Drawing.Size(147, 42)
        Me.optStampaArticolo.TabIndex = 32
        Me.optStampaArticolo.TabStop = True
        Me.optStampaArticolo.Text = "Per &Articolo"
        Me.optStampaArticolo.TextAlignment = Janus.Windows.EditControls.TextAlignment.Far
        Me.optStampaArticolo.VisualStyle = Janus.Windows.UI.VisualStyle.TabBeta
        '
        'optStampaTagliaColore
        '
        Me.optStampaTagliaColore.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optStampaTagliaColore.Image = My.Resources.Resources.TaglieColori_32
        Me.optStampaTagliaColore.ImageSize = New System.Drawing.Size(32, 32)
        Me.optStampaTagliaColore.Location = New System.Drawing.Point(445, 20)
        Me.optStampaTagliaColore.Name = "optStampaTagliaColore"
        Me.optStampaTagliaColore.Size = New System.Drawing.Size(147, 42)
        Me.optStampaTagliaColore.TabIndex = 31
        Me.optStampaTagliaColore.Text = "Per &Taglia/Colore"
        Me.optStampaTagliaColore.TextAlignment = Janus.Windows.EditControls.TextAlignment.Far
        Me.optStampaTagliaColore.VisualStyle = Janus.Windows.UI.VisualStyle.TabBeta
        '
        'optStampaMarchio
        '
        Me.optStampaMarchio.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.optStampaMarchio.Image = My.Resources.Resources.Negozio_32
        Me.optStampaMarchio.ImageSize = New System.Drawing.Size(32, 32)
        Me.optStampaMarchio.Location = New System.Drawing.Point(24, 20)
        Me.optStampaMarchio.Name = "optStampaMarchio"
        Me.optStampaMarchio.Size = New System.Drawing.Size(147, 42)
        Me.optStampaMarchio.TabIndex = 30
        Me.optStampaMarchio.Text = "Per &Marchio"
        Me.optStampaMarchio.TextAlignment = Janus.Windows.EditControls.TextAlignment.Far
        Me.optStampaMarchio.VisualStyle = Janus.Windows.UI.VisualStyle.TabBeta
        '
        'gPeriodo
        '
        Me.gPeriodo.BackColor = System.Drawing.Color.Transparent
        Me.gPeriodo.Controls.Add(Me.Label1)
        Me.gPeriodo.Controls.Add(Me.cmbOrdinaPer)
        Me.gPeriodo.Controls.Add(Me.chkPerData)
        Me.gPeriodo.Controls.Add(Me.btnFiltri)
        Me.gPeriodo.Controls.Add(Me.chkIncludiFiltri)
        Me.gPeriodo.Controls.Add(Me.Label10)
        Me.gPeriodo.Controls.Add(Me.dtaAData)
        Me.gPeriodo.Controls.Add(Me.Label9)
        Me.gPeriodo.Controls.Add(Me.dtaDaData)
        Me.gPeriodo.Location = New System.Drawing.Point(13, 1)
        Me.gPeriodo.Name = "gPeriodo"
        Me.gPeriodo.Size = New System.Drawing.Size(301, 180)
        Me.gPeriodo.TabIndex = 39
        Me.gPeriodo.Text = "Visualizza"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 101)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 94
        Me.Label1.Text = "Ordina per:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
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
        Me.cmbOrdinaPer.Location = New System.Drawing.Point(73, 96)
        Me.cmbOrdinaPer.Name = "cmbOrdinaPer"
        Me.cmbOrdinaPer.Size = New System.Drawing.Size(216, 21)
        Me.cmbOrdinaPer.TabIndex = 93
        Me.cmbOrdinaPer.VisualStyle = Janus.Windows.UI.VisualStyle.TabBeta
        '
        'chkPerData
        '
        Me.chkPerData.Location = New System.Drawing.Point(8, 54)
        Me.chkPerData.Name = "chkPerData"
        Me.chkPerData.Size = New System.Drawing.Size(178, 32)
        Me.chkPerData.TabIndex = 92
        Me.chkPerData.Text = "Raggruppa per Data e Marchio"
        '
        'btnFiltri
        '
        Me.btnFiltri.Image = My.Resources.Resources.search_24
        Me.btnFiltri.ImageHorizontalAlignment = Janus.Windows.EditControls.ImageHorizontalAlignment.Far
        Me.btnFiltri.ImageSize = New System.Drawing.Size(20, 20)
        Me.btnFiltri.Location = New System.Drawing.Point(206, 136)
        Me.btnFiltri.Name = "btnFiltri"
        Me.btnFiltri.Size = New System.Drawing.Size(72, 26)
        Me.btnFiltri.TabIndex = 91
        Me.btnFiltri.Text = "Apri filtri"
        Me.btnFiltri.VisualStyle = Janus.Windows.UI.VisualStyle.TabBeta
        '
        'chkIncludiFiltri
        '
        Me.chkIncludiFiltri.Location = New System.Drawing.Point(8, 141)
        Me.chkIncludiFiltri.Name = "chkIncludiFiltri"
        Me.chkIncludiFiltri.Size = New System.Drawing.Size(110, 20)
        Me.chkIncludiFiltri.TabIndex = 90
        Me.chkIncludiFiltri.Text = "Usa i filtri di stampa"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(5, 26)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(55, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Dalla data"
        '
        'dtaAData
        '
        Me.dtaAData.Checked = False
        Me.dtaAData.DropDownCalendar.Name = ""
        Me.dtaAData.DropDownCalendar.Visible = False
        Me.dtaAData.Location = New System.Drawing.Point(200, 22)
        Me.dtaAData.Name = "dtaAData"
        Me.dtaAData.Size = New System.Drawing.Size(89, 20)
        Me.dtaAData.TabIndex = 13
        Me.dtaAData.TodayButtonText = "Oggi"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(153, 26)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 13)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Alla data"
        '
        'dtaDaData
        '
        Me.dtaDaData.Checked = False
        Me.dtaDaData.DropDownCalendar.Name = ""
        Me.dtaDaData.DropDownCalendar.Visible = False
        Me.dtaDaData.Location = New System.Drawing.Point(60, 22)
        Me.dtaDaData.Name = "dtaDaData"
        Me.dtaDaData.Size = New System.Drawing.Size(89, 20)
        Me.dtaDaData.TabIndex = 12
        Me.dtaDaData.TodayButtonText = "Oggi"
        '
        'gArticoliStagione
        '
        Me.gArticoliStagione.BackColor = System.Drawing.Color.Transparent
        Me.gArticoliStagione.Controls.Add(Me.chkCarichiScarichi)
        Me.gArticoliStagione.Controls.Add(Me.chkScontrini)
        Me.gArticoliStagione.Controls.Add(Me.chkRettifiche)
        Me.gArticoliStagione.Controls.Add(Me.chkOmaggio)
        Me.gArticoliStagione.Controls.Add(Me.chkReso)
        Me.gArticoliStagione.Controls.Add(Me.chkVendita)
        Me.gArticoliStagione.Controls.Add(Me.chkScarico)
        Me.gArticoliStagione.Controls.Add(Me.chkCarico)
        Me.gArticoliStagione.Controls.Add(Me.chkPackingList)
        Me.gArticoliStagione.Location = New System.Drawing.Point(320, 3)
        Me.gArticoliStagione.Name = "gArticoliStagione"
        Me.gArticoliStagione.Size = New System.Drawing.Size(298, 178)
        Me.gArticoliStagione.TabIndex = 38
        Me.gArticoliStagione.Text = "Tipo di movimenti"
        '
        'chkCarichiScarichi
        '
        Me.chkCarichiScarichi.Location = New System.Drawing.Point(10, 20)
        Me.chkCarichiScarichi.Name = "chkCarichiScarichi"
        Me.chkCarichiScarichi.Size = New System.Drawing.Size(120, 20)
        Me.chkCarichiScarichi.TabIndex = 8
        Me.chkCarichiScarichi.Text = "Carichi / Scarichi"
        '
        'chkScontrini
        '
        Me.chkScontrini.Location = New System.Drawing.Point(12, 75)
        Me.chkScontrini.Name = "chkScontrini"
        Me.chkScontrini.Size = New System.Drawing.Size(90, 20)
        Me.chkScontrini.TabIndex = 7
        Me.chkScontrini.Text = "Scontrini"
        '
        'chkRettifiche
        '
        Me.chkRettifiche.Location = New System.Drawing.Point(10, 134)
        Me.chkRettifiche.Name = "chkRettifiche"
        Me.chkRettifiche.Size = New System.Drawing.Size(70, 25)
        Me.chkRettifiche.TabIndex = 6
        Me.chkRettifiche.Text = "Rettifiche"
        '
        'chkOmaggio
        '
        Me.chkOmaggio.Location = New System.Drawing.Point(221, 92)
        Me.chkOmaggio.Name = "chkOmaggio"
        Me.chkOmaggio.Size = New System.Drawing.Size(59, 30)
        Me.chkOmaggio.TabIndex = 5
        Me.chkOmaggio.Text = "Omaggio"
        '
        'chkReso
        '
        Me.chkReso.Location = New System.Drawing.Point(157, 92)
        Me.chkReso.Name = "chkReso"
        Me.chkReso.Size = New System.Drawing.Size(59, 30)
        Me.chkReso.TabIndex = 4
        Me.chkReso.Text = "Reso"
        '
        'chkVendita
        '
        Me.chkVendita.Location = New System.Drawing.Point(93, 92)
        Me.chkVendita.Name = "chkVendita"
        Me.chkVendita.Size = New System.Drawing.Size(59, 30)
        Me.chkVendita.TabIndex = 3
        Me.chkVendita.Text = "Vendita"
        '
        'chkScarico
        '
        Me.chkScarico.Location = New System.Drawing.Point(221, 37)
        Me.chkScarico.Name = "chkScarico"
        Me.chkScarico.Size = New System.Drawing.Size(59, 30)
        Me.chkScarico.TabIndex = 2
        Me.chkScarico.Text = "Scarico"
        '
        'chkCarico
        '
        Me.chkCarico.Location = New System.Drawing.Point(157, 37)
        Me.chkCarico.Name = "chkCarico"
        Me.chkCarico.Size = New System.Drawing.Size(59, 30)
        Me.chkCarico.TabIndex = 1
        Me.chkCarico.Text = "Carico"
        '
        'chkPackingList
        '
        Me.chkPackingList.Location = New System.Drawing.Point(93, 37)
        Me.chkPackingList.Name = "chkPackingList"
        Me.chkPackingList.Size = New System.Drawing.Size(59, 30)
        Me.chkPackingList.TabIndex = 0
        Me.chkPackingList.Text = "Packing List"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(407, 438)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 23)
        Me.btnOK.TabIndex = 34
        Me.btnOK.Text = "OK"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.TabBeta
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(512, 438)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 23)
        Me.btnAnnulla.TabIndex = 35
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.TabBeta
        '
        'grdNegozi
        '
        Me.grdNegozi.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdNegozi.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Tra" & _
            "scina qui la testata di una colonna per raggruppare per la colonna</GroupByBoxInfo" & _
            "></LocalizableData>"
        Me.grdNegozi.ColumnAutoResize = True
        grdNegozi_DesignTimeLayout.LayoutString = Resources.GetString("grdNegozi_DesignTimeLayout.LayoutString")
        Me.grdNegozi.DesignTimeLayout = grdNegozi_DesignTimeLayout
        Me.grdNegozi.DynamicFiltering = True
        Me.grdNegozi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.grdNegozi.GroupByBoxVisible = False
        Me.grdNegozi.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdNegozi.Location = New System.Drawing.Point(11, 188)
        Me.grdNegozi.Name = "grdNegozi"
        Me.grdNegozi.Size = New System.Drawing.Size(607, 167)
        Me.grdNegozi.TabIndex = 36
        Me.grdNegozi.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'frmStampaMovimentiArticoli
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(640, 481)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiPanel0)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStampaMovimentiArticoli"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stampa Movimenti"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanel0.ResumeLayout(False)
        Me.uiPanel0Container.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.gPeriodo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gPeriodo.ResumeLayout(False)
        Me.gPeriodo.PerformLayout()
        CType(Me.gArticoliStagione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gArticoliStagione.ResumeLayout(False)
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

  End Sub
  Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
  Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
  Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
  Friend WithEvents uiPanel0 As Janus.Windows.UI.Dock.UIPanel
  Friend WithEvents uiPanel0Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
  Friend WithEvents gPeriodo As Janus.Windows.EditControls.UIGroupBox
  Friend WithEvents Label10 As System.Windows.Forms.Label
  Friend WithEvents dtaAData As Janus.Windows.CalendarCombo.CalendarCombo
  Friend WithEvents Label9 As System.Windows.Forms.Label
  Friend WithEvents dtaDaData As Janus.Windows.CalendarCombo.CalendarCombo
  Friend WithEvents gArticoliStagione As Janus.Windows.EditControls.UIGroupBox
  Friend WithEvents grdNegozi As Janus.Windows.GridEX.GridEX
  Friend WithEvents btnFiltri As Janus.Windows.EditControls.UIButton
  Friend WithEvents chkIncludiFiltri As Janus.Windows.EditControls.UICheckBox
  Friend WithEvents chkVendita As Janus.Windows.EditControls.UICheckBox
  Friend WithEvents chkScarico As Janus.Windows.EditControls.UICheckBox
  Friend WithEvents chkCarico As Janus.Windows.EditControls.UICheckBox
  Friend WithEvents chkPackingList As Janus.Windows.EditControls.UICheckBox
  Friend WithEvents chkOmaggio As Janus.Windows.EditControls.UICheckBox
  Friend WithEvents chkReso As Janus.Windows.EditControls.UICheckBox
  Friend WithEvents chkCarichiScarichi As Janus.Windows.EditControls.UICheckBox
  Friend WithEvents chkScontrini As Janus.Windows.EditControls.UICheckBox
  Friend WithEvents chkRettifiche As Janus.Windows.EditControls.UICheckBox
  Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
  Friend WithEvents optStampaArticolo As Janus.Windows.EditControls.UIRadioButton
  Friend WithEvents optStampaTagliaColore As Janus.Windows.EditControls.UIRadioButton
  Friend WithEvents optStampaMarchio As Janus.Windows.EditControls.UIRadioButton
  Friend WithEvents chkPerData As Janus.Windows.EditControls.UICheckBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents cmbOrdinaPer As Janus.Windows.EditControls.UIComboBox
End Class
