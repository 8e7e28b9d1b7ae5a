<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStampaOrdini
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStampaOrdini))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.optLayoutOriz = New Janus.Windows.EditControls.UIRadioButton
        Me.optLayoutVert = New Janus.Windows.EditControls.UIRadioButton
        Me.optMarkUP = New Janus.Windows.EditControls.UIRadioButton
        Me.otpMargine = New Janus.Windows.EditControls.UIRadioButton
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtNumeroDocumento = New System.Windows.Forms.TextBox
        Me.dtaAData = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.cmbStagione = New Janus.Windows.EditControls.UIComboBox
        Me.dtaDaData = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnFiltri = New Janus.Windows.EditControls.UIButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkIncludiFiltri = New Janus.Windows.EditControls.UICheckBox
        Me.lblStagione = New System.Windows.Forms.Label
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiMain = New Janus.Windows.UI.Dock.UIPanel
        Me.uiMainContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton
        Me.btnOK = New Janus.Windows.EditControls.UIButton
        Me.grdNegozi = New Janus.Windows.GridEX.GridEX
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.optStampaArticolo = New Janus.Windows.EditControls.UIRadioButton
        Me.optStampaTagliaColore = New Janus.Windows.EditControls.UIRadioButton
        Me.optStampaOrdine = New Janus.Windows.EditControls.UIRadioButton
        Me.chkDividiPerFornitore = New Janus.Windows.EditControls.UICheckBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiMain.SuspendLayout()
        Me.uiMainContainer.SuspendLayout()
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.chkDividiPerFornitore)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.optMarkUP)
        Me.GroupBox1.Controls.Add(Me.otpMargine)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtNumeroDocumento)
        Me.GroupBox1.Controls.Add(Me.dtaAData)
        Me.GroupBox1.Controls.Add(Me.cmbStagione)
        Me.GroupBox1.Controls.Add(Me.dtaDaData)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.btnFiltri)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.chkIncludiFiltri)
        Me.GroupBox1.Controls.Add(Me.lblStagione)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(608, 145)
        Me.GroupBox1.TabIndex = 30
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Visualizza gli ordini della stagione: "
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.optLayoutOriz)
        Me.GroupBox3.Controls.Add(Me.optLayoutVert)
        Me.GroupBox3.Location = New System.Drawing.Point(295, 70)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(175, 35)
        Me.GroupBox3.TabIndex = 110
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Layout"
        '
        'optLayoutOriz
        '
        Me.optLayoutOriz.Location = New System.Drawing.Point(5, 15)
        Me.optLayoutOriz.Name = "optLayoutOriz"
        Me.optLayoutOriz.Size = New System.Drawing.Size(78, 16)
        Me.optLayoutOriz.TabIndex = 110
        Me.optLayoutOriz.Text = "Orizzontale"
        '
        'optLayoutVert
        '
        Me.optLayoutVert.Checked = True
        Me.optLayoutVert.Location = New System.Drawing.Point(90, 15)
        Me.optLayoutVert.Name = "optLayoutVert"
        Me.optLayoutVert.Size = New System.Drawing.Size(81, 16)
        Me.optLayoutVert.TabIndex = 111
        Me.optLayoutVert.TabStop = True
        Me.optLayoutVert.Text = "Verticale"
        '
        'optMarkUP
        '
        Me.optMarkUP.Checked = True
        Me.optMarkUP.Location = New System.Drawing.Point(473, 45)
        Me.optMarkUP.Name = "optMarkUP"
        Me.optMarkUP.Size = New System.Drawing.Size(75, 23)
        Me.optMarkUP.TabIndex = 105
        Me.optMarkUP.TabStop = True
        Me.optMarkUP.Text = "Mark-UP"
        '
        'otpMargine
        '
        Me.otpMargine.Location = New System.Drawing.Point(396, 45)
        Me.otpMargine.Name = "otpMargine"
        Me.otpMargine.Size = New System.Drawing.Size(71, 23)
        Me.otpMargine.TabIndex = 104
        Me.otpMargine.Text = "Margine"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label7.Location = New System.Drawing.Point(298, 50)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(87, 13)
        Me.Label7.TabIndex = 106
        Me.Label7.Text = "% ricarico atteso:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(298, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 13)
        Me.Label4.TabIndex = 89
        Me.Label4.Text = "N. Ordine"
        '
        'txtNumeroDocumento
        '
        Me.txtNumeroDocumento.Location = New System.Drawing.Point(396, 19)
        Me.txtNumeroDocumento.Name = "txtNumeroDocumento"
        Me.txtNumeroDocumento.Size = New System.Drawing.Size(152, 20)
        Me.txtNumeroDocumento.TabIndex = 90
        '
        'dtaAData
        '
        Me.dtaAData.Checked = False
        '
        '
        '
        Me.dtaAData.DropDownCalendar.Name = ""
        Me.dtaAData.Location = New System.Drawing.Point(73, 57)
        Me.dtaAData.Name = "dtaAData"
        Me.dtaAData.ShowCheckBox = True
        Me.dtaAData.Size = New System.Drawing.Size(124, 20)
        Me.dtaAData.TabIndex = 38
        Me.dtaAData.TodayButtonText = "Oggi"
        '
        'cmbStagione
        '
        Me.cmbStagione.Location = New System.Drawing.Point(73, 90)
        Me.cmbStagione.Name = "cmbStagione"
        Me.cmbStagione.Size = New System.Drawing.Size(125, 20)
        Me.cmbStagione.TabIndex = 88
        '
        'dtaDaData
        '
        Me.dtaDaData.Checked = False
        '
        '
        '
        Me.dtaDaData.DropDownCalendar.Name = ""
        Me.dtaDaData.Location = New System.Drawing.Point(73, 27)
        Me.dtaDaData.Name = "dtaDaData"
        Me.dtaDaData.ShowCheckBox = True
        Me.dtaDaData.Size = New System.Drawing.Size(124, 20)
        Me.dtaDaData.TabIndex = 37
        Me.dtaDaData.TodayButtonText = "Oggi"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 13)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "Alla data "
        '
        'btnFiltri
        '
        Me.btnFiltri.Image = My.Resources.Resources.search_24
        Me.btnFiltri.ImageHorizontalAlignment = Janus.Windows.EditControls.ImageHorizontalAlignment.Far
        Me.btnFiltri.ImageSize = New System.Drawing.Size(20, 20)
        Me.btnFiltri.Location = New System.Drawing.Point(471, 113)
        Me.btnFiltri.Name = "btnFiltri"
        Me.btnFiltri.Size = New System.Drawing.Size(75, 24)
        Me.btnFiltri.TabIndex = 87
        Me.btnFiltri.Text = "Apri filtri"
        Me.btnFiltri.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "Dalla data"
        '
        'chkIncludiFiltri
        '
        Me.chkIncludiFiltri.Location = New System.Drawing.Point(345, 115)
        Me.chkIncludiFiltri.Name = "chkIncludiFiltri"
        Me.chkIncludiFiltri.Size = New System.Drawing.Size(120, 20)
        Me.chkIncludiFiltri.TabIndex = 15
        Me.chkIncludiFiltri.Text = "Usa i filtri di stampa"
        '
        'lblStagione
        '
        Me.lblStagione.AutoSize = True
        Me.lblStagione.Location = New System.Drawing.Point(14, 94)
        Me.lblStagione.Name = "lblStagione"
        Me.lblStagione.Size = New System.Drawing.Size(49, 13)
        Me.lblStagione.TabIndex = 5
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
        Me.uiMain.AutoHideButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiMain.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiMain.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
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
        Me.uiMainContainer.Controls.Add(Me.GroupBox2)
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
        Me.btnAnnulla.Location = New System.Drawing.Point(509, 403)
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
        Me.btnOK.Location = New System.Drawing.Point(404, 403)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 23)
        Me.btnOK.TabIndex = 33
        Me.btnOK.Text = "OK"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'grdNegozi
        '
        Me.grdNegozi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdNegozi.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Trascina qui la testata di una colonna per raggruppare per la colonna</GroupByBoxInfo></LocalizableData>"
        Me.grdNegozi.ColumnAutoResize = True
        grdNegozi_DesignTimeLayout.LayoutString = resources.GetString("grdNegozi_DesignTimeLayout.LayoutString")
        Me.grdNegozi.DesignTimeLayout = grdNegozi_DesignTimeLayout
        Me.grdNegozi.DynamicFiltering = True
        Me.grdNegozi.EmptyRows = True
        Me.grdNegozi.GroupByBoxVisible = False
        Me.grdNegozi.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdNegozi.Location = New System.Drawing.Point(8, 162)
        Me.grdNegozi.Name = "grdNegozi"
        Me.grdNegozi.Size = New System.Drawing.Size(608, 157)
        Me.grdNegozi.TabIndex = 31
        Me.grdNegozi.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.optStampaArticolo)
        Me.GroupBox2.Controls.Add(Me.optStampaTagliaColore)
        Me.GroupBox2.Controls.Add(Me.optStampaOrdine)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 325)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(608, 69)
        Me.GroupBox2.TabIndex = 32
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Seleziona il tipo di stampa "
        '
        'optStampaArticolo
        '
        Me.optStampaArticolo.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.optStampaArticolo.Checked = True
        Me.optStampaArticolo.Image = My.Resources.Resources.Articoli_32
        Me.optStampaArticolo.ImageSize = New System.Drawing.Size(32, 32)
        Me.optStampaArticolo.Location = New System.Drawing.Point(227, 17)
        Me.optStampaArticolo.Name = "optStampaArticolo"
        Me.optStampaArticolo.Size = New System.Drawing.Size(147, 46)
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
        Me.optStampaTagliaColore.Location = New System.Drawing.Point(404, 17)
        Me.optStampaTagliaColore.Name = "optStampaTagliaColore"
        Me.optStampaTagliaColore.Size = New System.Drawing.Size(147, 46)
        Me.optStampaTagliaColore.TabIndex = 31
        Me.optStampaTagliaColore.Text = "Per &Taglia/Colore"
        Me.optStampaTagliaColore.TextAlignment = Janus.Windows.EditControls.TextAlignment.Far
        Me.optStampaTagliaColore.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'optStampaOrdine
        '
        Me.optStampaOrdine.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.optStampaOrdine.Image = My.Resources.Resources.Viaggio_32
        Me.optStampaOrdine.ImageSize = New System.Drawing.Size(32, 32)
        Me.optStampaOrdine.Location = New System.Drawing.Point(50, 17)
        Me.optStampaOrdine.Name = "optStampaOrdine"
        Me.optStampaOrdine.Size = New System.Drawing.Size(147, 46)
        Me.optStampaOrdine.TabIndex = 30
        Me.optStampaOrdine.Text = "Per &Ordine"
        Me.optStampaOrdine.TextAlignment = Janus.Windows.EditControls.TextAlignment.Far
        Me.optStampaOrdine.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkDividiPerFornitore
        '
        Me.chkDividiPerFornitore.Location = New System.Drawing.Point(75, 120)
        Me.chkDividiPerFornitore.Name = "chkDividiPerFornitore"
        Me.chkDividiPerFornitore.Size = New System.Drawing.Size(120, 20)
        Me.chkDividiPerFornitore.TabIndex = 111
        Me.chkDividiPerFornitore.Text = "Dividi Per Fornitore"
        '
        'frmStampaOrdini
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(632, 446)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmStampaOrdini"
        Me.Text = "Stampa Ordini"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiMain.ResumeLayout(False)
        Me.uiMainContainer.ResumeLayout(False)
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblStagione As System.Windows.Forms.Label
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiMain As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiMainContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents grdNegozi As Janus.Windows.GridEX.GridEX
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents optStampaArticolo As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optStampaTagliaColore As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optStampaOrdine As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents chkIncludiFiltri As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents btnFiltri As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmbStagione As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents dtaAData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents dtaDaData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtNumeroDocumento As System.Windows.Forms.TextBox
    Friend WithEvents optMarkUP As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents otpMargine As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents optLayoutOriz As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optLayoutVert As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents chkDividiPerFornitore As Janus.Windows.EditControls.UICheckBox
End Class
