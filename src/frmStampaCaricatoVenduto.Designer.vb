<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStampaCaricatoVenduto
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

    'NOTA: la procedura che segue č richiesta da Progettazione Windows Form
    'Puň essere modificata in Progettazione Windows Form.
    'Non modificarla utilizzando l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim grdNegozi_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStampaCaricatoVenduto))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblStagione = New System.Windows.Forms.Label
        Me.lblAnno = New System.Windows.Forms.Label
        Me.edAnnoStagione = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.cmbStagioneCorrente = New Janus.Windows.EditControls.UIComboBox
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiMain = New Janus.Windows.UI.Dock.UIPanel
        Me.uiMainContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.dtaFinoAData = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.optCrescente = New Janus.Windows.EditControls.UIRadioButton
        Me.optDescrescente = New Janus.Windows.EditControls.UIRadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbOrdinaPer = New Janus.Windows.EditControls.UIComboBox
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton
        Me.btnOK = New Janus.Windows.EditControls.UIButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.optStampaArticolo = New Janus.Windows.EditControls.UIRadioButton
        Me.optStampaTagliaColore = New Janus.Windows.EditControls.UIRadioButton
        Me.optStampaViaggio = New Janus.Windows.EditControls.UIRadioButton
        Me.grdNegozi = New Janus.Windows.GridEX.GridEX
        Me.GroupBox1.SuspendLayout()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiMain.SuspendLayout()
        Me.uiMainContainer.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.lblStagione)
        Me.GroupBox1.Controls.Add(Me.lblAnno)
        Me.GroupBox1.Controls.Add(Me.edAnnoStagione)
        Me.GroupBox1.Controls.Add(Me.cmbStagioneCorrente)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 9)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(233, 91)
        Me.GroupBox1.TabIndex = 30
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Visualizza gli ordini della stagione: "
        '
        'lblStagione
        '
        Me.lblStagione.AutoSize = True
        Me.lblStagione.Location = New System.Drawing.Point(10, 53)
        Me.lblStagione.Name = "lblStagione"
        Me.lblStagione.Size = New System.Drawing.Size(49, 13)
        Me.lblStagione.TabIndex = 5
        Me.lblStagione.Text = "Stagione"
        '
        'lblAnno
        '
        Me.lblAnno.AutoSize = True
        Me.lblAnno.Location = New System.Drawing.Point(12, 23)
        Me.lblAnno.Name = "lblAnno"
        Me.lblAnno.Size = New System.Drawing.Size(32, 13)
        Me.lblAnno.TabIndex = 4
        Me.lblAnno.Text = "Anno"
        '
        'edAnnoStagione
        '
        Me.edAnnoStagione.DecimalDigits = 0
        Me.edAnnoStagione.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edAnnoStagione.FormatString = "000#"
        Me.edAnnoStagione.Location = New System.Drawing.Point(60, 20)
        Me.edAnnoStagione.MaxLength = 4
        Me.edAnnoStagione.Name = "edAnnoStagione"
        Me.edAnnoStagione.Size = New System.Drawing.Size(40, 21)
        Me.edAnnoStagione.TabIndex = 3
        Me.edAnnoStagione.Text = "0000"
        Me.edAnnoStagione.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        Me.edAnnoStagione.Value = 0
        Me.edAnnoStagione.ValueType = Janus.Windows.GridEX.NumericEditValueType.UInt32
        Me.edAnnoStagione.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'cmbStagioneCorrente
        '
        Me.cmbStagioneCorrente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbStagioneCorrente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbStagioneCorrente.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbStagioneCorrente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStagioneCorrente.Location = New System.Drawing.Point(60, 50)
        Me.cmbStagioneCorrente.Name = "cmbStagioneCorrente"
        Me.cmbStagioneCorrente.Size = New System.Drawing.Size(160, 21)
        Me.cmbStagioneCorrente.TabIndex = 2
        Me.cmbStagioneCorrente.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.uiMain.Id = New System.Guid("44948a9a-324d-4590-ad94-5eaa814ab7d5")
        Me.UiPanelManager1.Panels.Add(Me.uiMain)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("44948a9a-324d-4590-ad94-5eaa814ab7d5"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(630, 417), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("44948a9a-324d-4590-ad94-5eaa814ab7d5"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiMain
        '
        Me.uiMain.AutoHideButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiMain.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiMain.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiMain.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseUICommandsLayout
        Me.uiMain.InnerContainer = Me.uiMainContainer
        Me.uiMain.Location = New System.Drawing.Point(3, 3)
        Me.uiMain.Name = "uiMain"
        Me.uiMain.Size = New System.Drawing.Size(630, 417)
        Me.uiMain.TabIndex = 4
        Me.uiMain.Text = "Main"
        '
        'uiMainContainer
        '
        Me.uiMainContainer.Controls.Add(Me.grdNegozi)
        Me.uiMainContainer.Controls.Add(Me.GroupBox4)
        Me.uiMainContainer.Controls.Add(Me.GroupBox3)
        Me.uiMainContainer.Controls.Add(Me.btnAnnulla)
        Me.uiMainContainer.Controls.Add(Me.btnOK)
        Me.uiMainContainer.Controls.Add(Me.GroupBox2)
        Me.uiMainContainer.Controls.Add(Me.GroupBox1)
        Me.uiMainContainer.Location = New System.Drawing.Point(1, 1)
        Me.uiMainContainer.Name = "uiMainContainer"
        Me.uiMainContainer.Size = New System.Drawing.Size(628, 415)
        Me.uiMainContainer.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.dtaFinoAData)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Location = New System.Drawing.Point(250, 60)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(370, 40)
        Me.GroupBox4.TabIndex = 36
        Me.GroupBox4.TabStop = False
        '
        'dtaFinoAData
        '
        Me.dtaFinoAData.BackColor = System.Drawing.SystemColors.HighlightText
        Me.dtaFinoAData.BorderStyle = Janus.Windows.CalendarCombo.BorderStyle.Flat
        Me.dtaFinoAData.Checked = False
        Me.dtaFinoAData.DropDownCalendar.Name = ""
        Me.dtaFinoAData.Location = New System.Drawing.Point(120, 14)
        Me.dtaFinoAData.Name = "dtaFinoAData"
        Me.dtaFinoAData.ShowCheckBox = True
        Me.dtaFinoAData.Size = New System.Drawing.Size(240, 20)
        Me.dtaFinoAData.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Stampa fino alla data:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.optCrescente)
        Me.GroupBox3.Controls.Add(Me.optDescrescente)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.cmbOrdinaPer)
        Me.GroupBox3.Location = New System.Drawing.Point(250, 10)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(370, 50)
        Me.GroupBox3.TabIndex = 35
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Ordina la stampa per "
        '
        'optCrescente
        '
        Me.optCrescente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optCrescente.Location = New System.Drawing.Point(300, 20)
        Me.optCrescente.Name = "optCrescente"
        Me.optCrescente.Size = New System.Drawing.Size(70, 20)
        Me.optCrescente.TabIndex = 11
        Me.optCrescente.Text = "Crescente"
        '
        'optDescrescente
        '
        Me.optDescrescente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optDescrescente.Checked = True
        Me.optDescrescente.Location = New System.Drawing.Point(210, 20)
        Me.optDescrescente.Name = "optDescrescente"
        Me.optDescrescente.Size = New System.Drawing.Size(90, 20)
        Me.optDescrescente.TabIndex = 10
        Me.optDescrescente.TabStop = True
        Me.optDescrescente.Text = "Descrescente"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Ordina per:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbOrdinaPer
        '
        Me.cmbOrdinaPer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbOrdinaPer.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbOrdinaPer.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbOrdinaPer.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbOrdinaPer.Location = New System.Drawing.Point(70, 20)
        Me.cmbOrdinaPer.Name = "cmbOrdinaPer"
        Me.cmbOrdinaPer.Size = New System.Drawing.Size(130, 21)
        Me.cmbOrdinaPer.TabIndex = 8
        Me.cmbOrdinaPer.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(511, 380)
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
        Me.btnOK.Location = New System.Drawing.Point(406, 380)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 23)
        Me.btnOK.TabIndex = 33
        Me.btnOK.Text = "OK"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.optStampaArticolo)
        Me.GroupBox2.Controls.Add(Me.optStampaTagliaColore)
        Me.GroupBox2.Controls.Add(Me.optStampaViaggio)
        Me.GroupBox2.Location = New System.Drawing.Point(2, 277)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(624, 90)
        Me.GroupBox2.TabIndex = 32
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Seleziona il tipo di stampa "
        '
        'optStampaArticolo
        '
        Me.optStampaArticolo.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.optStampaArticolo.BackColor = System.Drawing.Color.Transparent
        Me.optStampaArticolo.Checked = True
        Me.optStampaArticolo.Image = My.Resources.Resources.Articoli_32
        Me.optStampaArticolo.ImageSize = New System.Drawing.Size(32, 32)
        Me.optStampaArticolo.Location = New System.Drawing.Point(242, 20)
        Me.optStampaArticolo.Name = "optStampaArticolo"
        Me.optStampaArticolo.Size = New System.Drawing.Size(147, 56)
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
        Me.optStampaTagliaColore.Location = New System.Drawing.Point(464, 20)
        Me.optStampaTagliaColore.Name = "optStampaTagliaColore"
        Me.optStampaTagliaColore.Size = New System.Drawing.Size(147, 56)
        Me.optStampaTagliaColore.TabIndex = 31
        Me.optStampaTagliaColore.Text = "Per &Taglia/Colore"
        Me.optStampaTagliaColore.TextAlignment = Janus.Windows.EditControls.TextAlignment.Far
        Me.optStampaTagliaColore.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'optStampaViaggio
        '
        Me.optStampaViaggio.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.optStampaViaggio.Image = My.Resources.Resources.Magazzino_32
        Me.optStampaViaggio.ImageSize = New System.Drawing.Size(32, 32)
        Me.optStampaViaggio.Location = New System.Drawing.Point(20, 20)
        Me.optStampaViaggio.Name = "optStampaViaggio"
        Me.optStampaViaggio.Size = New System.Drawing.Size(147, 56)
        Me.optStampaViaggio.TabIndex = 30
        Me.optStampaViaggio.Text = "Per &Fascia"
        Me.optStampaViaggio.TextAlignment = Janus.Windows.EditControls.TextAlignment.Far
        Me.optStampaViaggio.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'grdNegozi
        '
        Me.grdNegozi.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdNegozi.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Trasci" & _
            "na qui la testata di una colonna per raggruppare per la colonna</GroupByBoxInfo>" & _
            "</LocalizableData>"
        Me.grdNegozi.ColumnAutoResize = True
        grdNegozi_DesignTimeLayout.LayoutString = resources.GetString("grdNegozi_DesignTimeLayout.LayoutString")
        Me.grdNegozi.DesignTimeLayout = grdNegozi_DesignTimeLayout
        Me.grdNegozi.DynamicFiltering = True
        Me.grdNegozi.GroupByBoxVisible = False
        Me.grdNegozi.HideSelection = Janus.Windows.GridEX.HideSelection.HighlightInactive
        Me.grdNegozi.Location = New System.Drawing.Point(10, 122)
        Me.grdNegozi.Name = "grdNegozi"
        Me.grdNegozi.Size = New System.Drawing.Size(608, 170)
        Me.grdNegozi.TabIndex = 37
        Me.grdNegozi.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'frmStampaCaricatoVenduto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(636, 423)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmStampaCaricatoVenduto"
        Me.Text = "Stampa Ordinato - Caricato - Venduto"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiMain.ResumeLayout(False)
        Me.uiMainContainer.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblStagione As System.Windows.Forms.Label
    Friend WithEvents lblAnno As System.Windows.Forms.Label
    Friend WithEvents edAnnoStagione As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents cmbStagioneCorrente As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiMain As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiMainContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents optStampaArticolo As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optStampaTagliaColore As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optStampaViaggio As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents optDescrescente As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbOrdinaPer As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents optCrescente As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents dtaFinoAData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grdNegozi As Janus.Windows.GridEX.GridEX
End Class
