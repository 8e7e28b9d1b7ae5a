<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStampaGiacenzaClient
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStampaGiacenzaClient))
        Dim grdNegozi_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtScortaMinima = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkTagliaColore = New Janus.Windows.EditControls.UICheckBox()
        Me.chkArticoliAZero = New Janus.Windows.EditControls.UICheckBox()
        Me.btnFiltri = New Janus.Windows.EditControls.UIButton()
        Me.chkIncludiFiltri = New Janus.Windows.EditControls.UICheckBox()
        Me.optCrescente = New Janus.Windows.EditControls.UIRadioButton()
        Me.optDescrescente = New Janus.Windows.EditControls.UIRadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbOrdinaPer = New Janus.Windows.EditControls.UIComboBox()
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiMain = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiMainContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.gbTipo = New System.Windows.Forms.GroupBox()
        Me.optStampaArticolo = New Janus.Windows.EditControls.UIRadioButton()
        Me.optStampaFascia = New Janus.Windows.EditControls.UIRadioButton()
        Me.optStampaReparto = New Janus.Windows.EditControls.UIRadioButton()
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton()
        Me.btnOK = New Janus.Windows.EditControls.UIButton()
        Me.grdNegozi = New Janus.Windows.GridEX.GridEX()
        Me.GroupBox1.SuspendLayout()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiMain.SuspendLayout()
        Me.uiMainContainer.SuspendLayout()
        Me.gbTipo.SuspendLayout()
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtScortaMinima)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.chkTagliaColore)
        Me.GroupBox1.Controls.Add(Me.chkArticoliAZero)
        Me.GroupBox1.Controls.Add(Me.btnFiltri)
        Me.GroupBox1.Controls.Add(Me.chkIncludiFiltri)
        Me.GroupBox1.Controls.Add(Me.optCrescente)
        Me.GroupBox1.Controls.Add(Me.optDescrescente)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cmbOrdinaPer)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(607, 111)
        Me.GroupBox1.TabIndex = 30
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Visualizza i dati"
        '
        'txtScortaMinima
        '
        Me.txtScortaMinima.DecimalDigits = 0
        Me.txtScortaMinima.Location = New System.Drawing.Point(515, 25)
        Me.txtScortaMinima.Name = "txtScortaMinima"
        Me.txtScortaMinima.Size = New System.Drawing.Size(54, 20)
        Me.txtScortaMinima.TabIndex = 96
        Me.txtScortaMinima.Text = "0"
        Me.txtScortaMinima.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(366, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(125, 13)
        Me.Label3.TabIndex = 97
        Me.Label3.Text = "Evidenzia giacenza <= di"
        '
        'chkTagliaColore
        '
        Me.chkTagliaColore.Location = New System.Drawing.Point(21, 55)
        Me.chkTagliaColore.Name = "chkTagliaColore"
        Me.chkTagliaColore.Size = New System.Drawing.Size(158, 20)
        Me.chkTagliaColore.TabIndex = 95
        Me.chkTagliaColore.Text = "con dettaglio Taglia e Colore"
        '
        'chkArticoliAZero
        '
        Me.chkArticoliAZero.Location = New System.Drawing.Point(21, 81)
        Me.chkArticoliAZero.Name = "chkArticoliAZero"
        Me.chkArticoliAZero.Size = New System.Drawing.Size(158, 20)
        Me.chkArticoliAZero.TabIndex = 94
        Me.chkArticoliAZero.Text = "con Articoli a giacenza 0 "
        '
        'btnFiltri
        '
        Me.btnFiltri.Image = My.Resources.Resources.search_24
        Me.btnFiltri.ImageHorizontalAlignment = Janus.Windows.EditControls.ImageHorizontalAlignment.Far
        Me.btnFiltri.ImageSize = New System.Drawing.Size(20, 20)
        Me.btnFiltri.Location = New System.Drawing.Point(494, 65)
        Me.btnFiltri.Name = "btnFiltri"
        Me.btnFiltri.Size = New System.Drawing.Size(75, 24)
        Me.btnFiltri.TabIndex = 40
        Me.btnFiltri.Text = "Apri filtri"
        Me.btnFiltri.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010Silver
        '
        'chkIncludiFiltri
        '
        Me.chkIncludiFiltri.Location = New System.Drawing.Point(365, 69)
        Me.chkIncludiFiltri.Name = "chkIncludiFiltri"
        Me.chkIncludiFiltri.Size = New System.Drawing.Size(110, 20)
        Me.chkIncludiFiltri.TabIndex = 17
        Me.chkIncludiFiltri.Text = "Usa i filtri di stampa"
        '
        'optCrescente
        '
        Me.optCrescente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optCrescente.Location = New System.Drawing.Point(228, 36)
        Me.optCrescente.Name = "optCrescente"
        Me.optCrescente.Size = New System.Drawing.Size(70, 20)
        Me.optCrescente.TabIndex = 11
        Me.optCrescente.Text = "Crescente"
        '
        'optDescrescente
        '
        Me.optDescrescente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optDescrescente.Checked = True
        Me.optDescrescente.Location = New System.Drawing.Point(228, 18)
        Me.optDescrescente.Name = "optDescrescente"
        Me.optDescrescente.Size = New System.Drawing.Size(90, 20)
        Me.optDescrescente.TabIndex = 10
        Me.optDescrescente.TabStop = True
        Me.optDescrescente.Text = "Decrescente"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Ordinati per:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbOrdinaPer
        '
        Me.cmbOrdinaPer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbOrdinaPer.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbOrdinaPer.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbOrdinaPer.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbOrdinaPer.Location = New System.Drawing.Point(83, 23)
        Me.cmbOrdinaPer.Name = "cmbOrdinaPer"
        Me.cmbOrdinaPer.Size = New System.Drawing.Size(139, 21)
        Me.cmbOrdinaPer.TabIndex = 8
        Me.cmbOrdinaPer.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010Silver
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.uiMain.Id = New System.Guid("44948a9a-324d-4590-ad94-5eaa814ab7d5")
        Me.UiPanelManager1.Panels.Add(Me.uiMain)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("44948a9a-324d-4590-ad94-5eaa814ab7d5"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(626, 440), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("44948a9a-324d-4590-ad94-5eaa814ab7d5"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiMain
        '
        Me.uiMain.AutoHideButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiMain.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiMain.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiMain.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.Document
        Me.uiMain.InnerContainer = Me.uiMainContainer
        Me.uiMain.Location = New System.Drawing.Point(3, 3)
        Me.uiMain.Name = "uiMain"
        Me.uiMain.Size = New System.Drawing.Size(626, 440)
        Me.uiMain.TabIndex = 4
        Me.uiMain.Text = "Main"
        '
        'uiMainContainer
        '
        Me.uiMainContainer.Controls.Add(Me.gbTipo)
        Me.uiMainContainer.Controls.Add(Me.btnAnnulla)
        Me.uiMainContainer.Controls.Add(Me.btnOK)
        Me.uiMainContainer.Controls.Add(Me.grdNegozi)
        Me.uiMainContainer.Controls.Add(Me.GroupBox1)
        Me.uiMainContainer.Location = New System.Drawing.Point(1, 1)
        Me.uiMainContainer.Name = "uiMainContainer"
        Me.uiMainContainer.Size = New System.Drawing.Size(624, 438)
        Me.uiMainContainer.TabIndex = 0
        '
        'gbTipo
        '
        Me.gbTipo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbTipo.BackColor = System.Drawing.Color.Transparent
        Me.gbTipo.Controls.Add(Me.optStampaArticolo)
        Me.gbTipo.Controls.Add(Me.optStampaFascia)
        Me.gbTipo.Controls.Add(Me.optStampaReparto)
        Me.gbTipo.Location = New System.Drawing.Point(7, 323)
        Me.gbTipo.Name = "gbTipo"
        Me.gbTipo.Size = New System.Drawing.Size(608, 69)
        Me.gbTipo.TabIndex = 37
        Me.gbTipo.TabStop = False
        Me.gbTipo.Text = "Seleziona il tipo di stampa "
        '
        'optStampaArticolo
        '
        Me.optStampaArticolo.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.optStampaArticolo.Checked = True
        Me.optStampaArticolo.Image = My.Resources.Resources.Negozio_32
        Me.optStampaArticolo.ImageSize = New System.Drawing.Size(32, 32)
        Me.optStampaArticolo.Location = New System.Drawing.Point(59, 19)
        Me.optStampaArticolo.Name = "optStampaArticolo"
        Me.optStampaArticolo.Size = New System.Drawing.Size(147, 46)
        Me.optStampaArticolo.TabIndex = 0
        Me.optStampaArticolo.TabStop = True
        Me.optStampaArticolo.Text = "Per &Marchio"
        Me.optStampaArticolo.TextAlignment = Janus.Windows.EditControls.TextAlignment.Far
        Me.optStampaArticolo.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010Silver
        '
        'optStampaFascia
        '
        Me.optStampaFascia.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optStampaFascia.Icon = CType(resources.GetObject("optStampaFascia.Icon"), System.Drawing.Icon)
        Me.optStampaFascia.ImageSize = New System.Drawing.Size(32, 32)
        Me.optStampaFascia.Location = New System.Drawing.Point(231, 19)
        Me.optStampaFascia.Name = "optStampaFascia"
        Me.optStampaFascia.Size = New System.Drawing.Size(147, 46)
        Me.optStampaFascia.TabIndex = 1
        Me.optStampaFascia.Text = "Per &Fascia"
        Me.optStampaFascia.TextAlignment = Janus.Windows.EditControls.TextAlignment.Far
        Me.optStampaFascia.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010Silver
        '
        'optStampaReparto
        '
        Me.optStampaReparto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.optStampaReparto.Image = My.Resources.Resources.Operatore_32
        Me.optStampaReparto.ImageSize = New System.Drawing.Size(32, 32)
        Me.optStampaReparto.Location = New System.Drawing.Point(403, 19)
        Me.optStampaReparto.Name = "optStampaReparto"
        Me.optStampaReparto.Size = New System.Drawing.Size(147, 46)
        Me.optStampaReparto.TabIndex = 2
        Me.optStampaReparto.Text = "Per &Reparto"
        Me.optStampaReparto.TextAlignment = Janus.Windows.EditControls.TextAlignment.Far
        Me.optStampaReparto.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010Silver
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(516, 407)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 23)
        Me.btnAnnulla.TabIndex = 34
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010Silver
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(411, 407)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 23)
        Me.btnOK.TabIndex = 33
        Me.btnOK.Text = "OK"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010Silver
        '
        'grdNegozi
        '
        Me.grdNegozi.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdNegozi.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Tra" & _
            "scina qui la testata di una colonna per raggruppare per la colonna</GroupByBoxInf" & _
            "o></LocalizableData>"
        Me.grdNegozi.ColumnAutoResize = True
        grdNegozi_DesignTimeLayout.LayoutString = resources.GetString("grdNegozi_DesignTimeLayout.LayoutString")
        Me.grdNegozi.DesignTimeLayout = grdNegozi_DesignTimeLayout
        Me.grdNegozi.DynamicFiltering = True
        Me.grdNegozi.GroupByBoxVisible = False
        Me.grdNegozi.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdNegozi.Location = New System.Drawing.Point(8, 124)
        Me.grdNegozi.Name = "grdNegozi"
        Me.grdNegozi.Size = New System.Drawing.Size(608, 191)
        Me.grdNegozi.TabIndex = 31
        Me.grdNegozi.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'frmStampaGiacenzaClient
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(632, 446)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmStampaGiacenzaClient"
        Me.Text = "Stampa Situazione Magazzino"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiMain.ResumeLayout(False)
        Me.uiMainContainer.ResumeLayout(False)
        Me.gbTipo.ResumeLayout(False)
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiMain As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiMainContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents grdNegozi As Janus.Windows.GridEX.GridEX
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents optDescrescente As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbOrdinaPer As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents optCrescente As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents chkIncludiFiltri As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents btnFiltri As Janus.Windows.EditControls.UIButton
    Friend WithEvents chkArticoliAZero As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkTagliaColore As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents gbTipo As System.Windows.Forms.GroupBox
    Friend WithEvents optStampaArticolo As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optStampaFascia As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optStampaReparto As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents txtScortaMinima As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
