<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStampaPiuVendutoNegozi
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim grdNegozi_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStampaPiuVendutoNegozi))
        Dim cmbNegozioRif_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiPanelNuovoSC = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanelNuovoSCContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.grdNegozi = New Janus.Windows.GridEX.GridEX()
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton()
        Me.btnOK = New Janus.Windows.EditControls.UIButton()
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.optCrescente = New Janus.Windows.EditControls.UIRadioButton()
        Me.optDescrescente = New Janus.Windows.EditControls.UIRadioButton()
        Me.cmbOrdinamento = New Janus.Windows.EditControls.UIComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNumeroRecordPerNegozio = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtVenduto = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkDettaglio = New Janus.Windows.EditControls.UICheckBox()
        Me.btnFiltri = New Janus.Windows.EditControls.UIButton()
        Me.dtaAData = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.dtaDaData = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkIncludiFiltri = New Janus.Windows.EditControls.UICheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbNegozioRif = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanelNuovoSC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanelNuovoSC.SuspendLayout()
        Me.uiPanelNuovoSCContainer.SuspendLayout()
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.cmbNegozioRif, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.uiPanelNuovoSC.Id = New System.Guid("8a2f968f-8b25-4afa-8eb4-6bcf773e912d")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelNuovoSC)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("8a2f968f-8b25-4afa-8eb4-6bcf773e912d"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(626, 440), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("8a2f968f-8b25-4afa-8eb4-6bcf773e912d"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiPanelNuovoSC
        '
        Me.uiPanelNuovoSC.AutoHideButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanelNuovoSC.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[False]
        Me.uiPanelNuovoSC.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanelNuovoSC.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanelNuovoSC.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormatStyle
        Me.uiPanelNuovoSC.InnerContainer = Me.uiPanelNuovoSCContainer
        Me.uiPanelNuovoSC.Location = New System.Drawing.Point(3, 3)
        Me.uiPanelNuovoSC.Name = "uiPanelNuovoSC"
        Me.uiPanelNuovoSC.Size = New System.Drawing.Size(626, 440)
        Me.uiPanelNuovoSC.TabIndex = 4
        Me.uiPanelNuovoSC.Text = "Scelta Negozio"
        '
        'uiPanelNuovoSCContainer
        '
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.grdNegozi)
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.btnAnnulla)
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.btnOK)
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.UiGroupBox1)
        Me.uiPanelNuovoSCContainer.Location = New System.Drawing.Point(1, 1)
        Me.uiPanelNuovoSCContainer.Name = "uiPanelNuovoSCContainer"
        Me.uiPanelNuovoSCContainer.Size = New System.Drawing.Size(624, 438)
        Me.uiPanelNuovoSCContainer.TabIndex = 0
        '
        'grdNegozi
        '
        Me.grdNegozi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdNegozi.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Tra" & _
            "scina qui la testata di una colonna per raggruppare per la colonna</GroupByBoxInf" & _
            "o></LocalizableData>"
        Me.grdNegozi.ColumnAutoResize = True
        grdNegozi_DesignTimeLayout.LayoutString = resources.GetString("grdNegozi_DesignTimeLayout.LayoutString")
        Me.grdNegozi.DesignTimeLayout = grdNegozi_DesignTimeLayout
        Me.grdNegozi.DynamicFiltering = True
        Me.grdNegozi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.grdNegozi.GroupByBoxVisible = False
        Me.grdNegozi.HideSelection = Janus.Windows.GridEX.HideSelection.HighlightInactive
        Me.grdNegozi.Location = New System.Drawing.Point(8, 186)
        Me.grdNegozi.Name = "grdNegozi"
        Me.grdNegozi.Size = New System.Drawing.Size(608, 203)
        Me.grdNegozi.TabIndex = 25
        Me.grdNegozi.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(512, 403)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 23)
        Me.btnAnnulla.TabIndex = 5
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(407, 403)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox1.Controls.Add(Me.cmbNegozioRif)
        Me.UiGroupBox1.Controls.Add(Me.Label6)
        Me.UiGroupBox1.Controls.Add(Me.optCrescente)
        Me.UiGroupBox1.Controls.Add(Me.optDescrescente)
        Me.UiGroupBox1.Controls.Add(Me.cmbOrdinamento)
        Me.UiGroupBox1.Controls.Add(Me.Label1)
        Me.UiGroupBox1.Controls.Add(Me.txtNumeroRecordPerNegozio)
        Me.UiGroupBox1.Controls.Add(Me.Label5)
        Me.UiGroupBox1.Controls.Add(Me.txtVenduto)
        Me.UiGroupBox1.Controls.Add(Me.Label4)
        Me.UiGroupBox1.Controls.Add(Me.chkDettaglio)
        Me.UiGroupBox1.Controls.Add(Me.btnFiltri)
        Me.UiGroupBox1.Controls.Add(Me.dtaAData)
        Me.UiGroupBox1.Controls.Add(Me.dtaDaData)
        Me.UiGroupBox1.Controls.Add(Me.Label2)
        Me.UiGroupBox1.Controls.Add(Me.chkIncludiFiltri)
        Me.UiGroupBox1.Controls.Add(Me.Label3)
        Me.UiGroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(608, 166)
        Me.UiGroupBox1.TabIndex = 37
        Me.UiGroupBox1.Text = "Visualizza Articoli"
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(238, 63)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 13)
        Me.Label6.TabIndex = 98
        Me.Label6.Text = "Negozio di rif.:"
        '
        'optCrescente
        '
        Me.optCrescente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optCrescente.Location = New System.Drawing.Point(510, 39)
        Me.optCrescente.Name = "optCrescente"
        Me.optCrescente.Size = New System.Drawing.Size(70, 20)
        Me.optCrescente.TabIndex = 97
        Me.optCrescente.Text = "Crescente"
        '
        'optDescrescente
        '
        Me.optDescrescente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optDescrescente.Checked = True
        Me.optDescrescente.Location = New System.Drawing.Point(510, 22)
        Me.optDescrescente.Name = "optDescrescente"
        Me.optDescrescente.Size = New System.Drawing.Size(80, 20)
        Me.optDescrescente.TabIndex = 96
        Me.optDescrescente.TabStop = True
        Me.optDescrescente.Text = "Decrescente"
        '
        'cmbOrdinamento
        '
        Me.cmbOrdinamento.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbOrdinamento.Location = New System.Drawing.Point(314, 29)
        Me.cmbOrdinamento.Name = "cmbOrdinamento"
        Me.cmbOrdinamento.Size = New System.Drawing.Size(180, 20)
        Me.cmbOrdinamento.TabIndex = 95
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(238, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 94
        Me.Label1.Text = "Ordinato per:"
        '
        'txtNumeroRecordPerNegozio
        '
        Me.txtNumeroRecordPerNegozio.DecimalDigits = 0
        Me.txtNumeroRecordPerNegozio.Location = New System.Drawing.Point(160, 130)
        Me.txtNumeroRecordPerNegozio.Name = "txtNumeroRecordPerNegozio"
        Me.txtNumeroRecordPerNegozio.Size = New System.Drawing.Size(54, 20)
        Me.txtNumeroRecordPerNegozio.TabIndex = 92
        Me.txtNumeroRecordPerNegozio.Text = "0"
        Me.txtNumeroRecordPerNegozio.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(15, 134)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 13)
        Me.Label5.TabIndex = 93
        Me.Label5.Text = "Numero di rige "
        '
        'txtVenduto
        '
        Me.txtVenduto.DecimalDigits = 0
        Me.txtVenduto.Location = New System.Drawing.Point(160, 97)
        Me.txtVenduto.Name = "txtVenduto"
        Me.txtVenduto.Size = New System.Drawing.Size(54, 20)
        Me.txtVenduto.TabIndex = 90
        Me.txtVenduto.Text = "0"
        Me.txtVenduto.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(15, 101)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(139, 13)
        Me.Label4.TabIndex = 91
        Me.Label4.Text = "Quantità minima venduta > :"
        '
        'chkDettaglio
        '
        Me.chkDettaglio.Location = New System.Drawing.Point(314, 97)
        Me.chkDettaglio.Name = "chkDettaglio"
        Me.chkDettaglio.Size = New System.Drawing.Size(150, 20)
        Me.chkDettaglio.TabIndex = 80
        Me.chkDettaglio.Text = "Con dettaglio taglia colore"
        '
        'btnFiltri
        '
        Me.btnFiltri.Image = My.Resources.Resources.search_24
        Me.btnFiltri.ImageHorizontalAlignment = Janus.Windows.EditControls.ImageHorizontalAlignment.Far
        Me.btnFiltri.ImageSize = New System.Drawing.Size(20, 20)
        Me.btnFiltri.Location = New System.Drawing.Point(471, 128)
        Me.btnFiltri.Name = "btnFiltri"
        Me.btnFiltri.Size = New System.Drawing.Size(75, 24)
        Me.btnFiltri.TabIndex = 89
        Me.btnFiltri.Text = "Apri filtri"
        Me.btnFiltri.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'dtaAData
        '
        Me.dtaAData.Checked = False
        Me.dtaAData.DropDownCalendar.Name = ""
        Me.dtaAData.Location = New System.Drawing.Point(90, 59)
        Me.dtaAData.Name = "dtaAData"
        Me.dtaAData.ShowCheckBox = True
        Me.dtaAData.Size = New System.Drawing.Size(124, 20)
        Me.dtaAData.TabIndex = 54
        Me.dtaAData.TodayButtonText = "Oggi"
        '
        'dtaDaData
        '
        Me.dtaDaData.Checked = False
        Me.dtaDaData.DropDownCalendar.Name = ""
        Me.dtaDaData.Location = New System.Drawing.Point(90, 29)
        Me.dtaDaData.Name = "dtaDaData"
        Me.dtaDaData.ShowCheckBox = True
        Me.dtaDaData.Size = New System.Drawing.Size(124, 20)
        Me.dtaDaData.TabIndex = 53
        Me.dtaDaData.TodayButtonText = "Oggi"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 52
        Me.Label2.Text = "Alla data"
        '
        'chkIncludiFiltri
        '
        Me.chkIncludiFiltri.Location = New System.Drawing.Point(314, 130)
        Me.chkIncludiFiltri.Name = "chkIncludiFiltri"
        Me.chkIncludiFiltri.Size = New System.Drawing.Size(110, 20)
        Me.chkIncludiFiltri.TabIndex = 44
        Me.chkIncludiFiltri.Text = "Usa i filtri di stampa"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 33)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 51
        Me.Label3.Text = "Dalla data"
        '
        'cmbNegozioRif
        '
        Me.cmbNegozioRif.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        cmbNegozioRif_DesignTimeLayout.LayoutString = resources.GetString("cmbNegozioRif_DesignTimeLayout.LayoutString")
        Me.cmbNegozioRif.DesignTimeLayout = cmbNegozioRif_DesignTimeLayout
        Me.cmbNegozioRif.DisplayMember = "Descrizione"
        Me.cmbNegozioRif.Location = New System.Drawing.Point(314, 58)
        Me.cmbNegozioRif.Name = "cmbNegozioRif"
        Me.cmbNegozioRif.SelectedIndex = -1
        Me.cmbNegozioRif.SelectedItem = Nothing
        Me.cmbNegozioRif.Size = New System.Drawing.Size(180, 20)
        Me.cmbNegozioRif.TabIndex = 99
        Me.cmbNegozioRif.ValueMember = "Negozio"
        '
        'frmStampaPiuVendutoNegozi
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(632, 446)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiPanelNuovoSC)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStampaPiuVendutoNegozi"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Stampa Più Venduto tra Negozi"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanelNuovoSC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanelNuovoSC.ResumeLayout(False)
        Me.uiPanelNuovoSCContainer.ResumeLayout(False)
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        Me.UiGroupBox1.PerformLayout()
        CType(Me.cmbNegozioRif, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiPanelNuovoSC As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanelNuovoSCContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents grdNegozi As Janus.Windows.GridEX.GridEX
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents chkIncludiFiltri As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkDettaglio As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents btnFiltri As Janus.Windows.EditControls.UIButton
    Friend WithEvents dtaAData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents dtaDaData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtVenduto As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtNumeroRecordPerNegozio As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents optCrescente As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optDescrescente As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents cmbOrdinamento As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbNegozioRif As Janus.Windows.GridEX.EditControls.MultiColumnCombo
End Class
