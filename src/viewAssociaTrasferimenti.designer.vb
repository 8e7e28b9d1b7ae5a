<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class viewAssociaTrasferimenti
    Inherits DorvoRio.viewBase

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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim gridArchivio_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim gridSelezione_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim comboIDNegozio_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim comboClienti_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(viewAssociaTrasferimenti))
        Me.btnAssegnaBolla = New System.Windows.Forms.Button()
        Me.gbListaTrasferimenti = New Janus.Windows.EditControls.UIGroupBox()
        Me.gridArchivio = New Janus.Windows.GridEX.GridEX()
        Me.gbTrasfSelezionati = New Janus.Windows.EditControls.UIGroupBox()
        Me.gridSelezione = New Janus.Windows.GridEX.GridEX()
        Me.cbSenzaBolla = New Janus.Windows.EditControls.UICheckBox()
        Me.ckBollaBloccata = New Janus.Windows.EditControls.UICheckBox()
        Me.btnBloccaBolla = New System.Windows.Forms.Button()
        Me.UiButton1 = New Janus.Windows.EditControls.UIButton()
        Me.UiButton2 = New Janus.Windows.EditControls.UIButton()
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox()
        Me.comboIDNegozio = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.lblData = New System.Windows.Forms.Label()
        Me.comboData = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.btnVisualizza = New Janus.Windows.EditControls.UIButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CalendarCombo1 = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.comboClienti = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        CType(Me.cmdViewManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TopRebar1.SuspendLayout()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdViewMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanelProva, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanelProva.SuspendLayout()
        Me.uiPanelProvaContainer.SuspendLayout()
        CType(Me.gbListaTrasferimenti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbListaTrasferimenti.SuspendLayout()
        CType(Me.gridArchivio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gbTrasfSelezionati, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTrasfSelezionati.SuspendLayout()
        CType(Me.gridSelezione, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        CType(Me.comboIDNegozio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.comboClienti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.DefaultPanelSettings.ActiveCaptionMode = Janus.Windows.UI.Dock.ActiveCaptionMode.ApplicationDefined
        Me.UiPanelManager1.DefaultPanelSettings.AutoHideButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.CaptionDoubleClickAction = Janus.Windows.UI.Dock.CaptionDoubleClickAction.AutoHide
        Me.UiPanelManager1.DefaultPanelSettings.CaptionStyle = Janus.Windows.UI.Dock.PanelCaptionStyle.VS2005
        Me.UiPanelManager1.DefaultPanelSettings.CloseButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.Office2003
        Me.uiPanelProva.Id = New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelProva)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(778, 387), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'TopRebar1
        '
        Me.TopRebar1.Size = New System.Drawing.Size(784, 26)
        '
        'LeftRebar1
        '
        Me.LeftRebar1.Size = New System.Drawing.Size(0, 419)
        '
        'BottomRebar1
        '
        Me.BottomRebar1.Location = New System.Drawing.Point(0, 419)
        Me.BottomRebar1.Size = New System.Drawing.Size(784, 0)
        '
        'RightRebar1
        '
        Me.RightRebar1.Location = New System.Drawing.Point(784, 0)
        Me.RightRebar1.Size = New System.Drawing.Size(0, 419)
        '
        'cmdViewMain
        '
        Me.cmdViewMain.Size = New System.Drawing.Size(784, 26)
        '
        'uiPanelProva
        '
        Me.uiPanelProva.Size = New System.Drawing.Size(778, 387)
        Me.uiPanelProva.Text = "Bolla"
        '
        'uiPanelProvaContainer
        '
        Me.uiPanelProvaContainer.Controls.Add(Me.UiGroupBox2)
        Me.uiPanelProvaContainer.Controls.Add(Me.UiButton2)
        Me.uiPanelProvaContainer.Controls.Add(Me.UiButton1)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnBloccaBolla)
        Me.uiPanelProvaContainer.Controls.Add(Me.ckBollaBloccata)
        Me.uiPanelProvaContainer.Controls.Add(Me.gbListaTrasferimenti)
        Me.uiPanelProvaContainer.Controls.Add(Me.cbSenzaBolla)
        Me.uiPanelProvaContainer.Controls.Add(Me.gbTrasfSelezionati)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnAssegnaBolla)
        Me.uiPanelProvaContainer.Size = New System.Drawing.Size(776, 363)
        '
        'btnAssegnaBolla
        '
        Me.btnAssegnaBolla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAssegnaBolla.Location = New System.Drawing.Point(658, 295)
        Me.btnAssegnaBolla.Name = "btnAssegnaBolla"
        Me.btnAssegnaBolla.Size = New System.Drawing.Size(104, 25)
        Me.btnAssegnaBolla.TabIndex = 35
        Me.btnAssegnaBolla.Text = "Assegna Bolla"
        Me.btnAssegnaBolla.UseVisualStyleBackColor = True
        '
        'gbListaTrasferimenti
        '
        Me.gbListaTrasferimenti.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gbListaTrasferimenti.BackColor = System.Drawing.Color.Transparent
        Me.gbListaTrasferimenti.Controls.Add(Me.gridArchivio)
        Me.gbListaTrasferimenti.Location = New System.Drawing.Point(37, 15)
        Me.gbListaTrasferimenti.Name = "gbListaTrasferimenti"
        Me.gbListaTrasferimenti.Size = New System.Drawing.Size(312, 264)
        Me.gbListaTrasferimenti.TabIndex = 37
        Me.gbListaTrasferimenti.Text = "Trasferimenti"
        '
        'gridArchivio
        '
        Me.gridArchivio.AllowColumnDrag = False
        Me.gridArchivio.AllowDrop = True
        Me.gridArchivio.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.gridArchivio.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridArchivio.BorderStyle = Janus.Windows.GridEX.BorderStyle.Sunken
        Me.gridArchivio.ColumnAutoResize = True
        gridArchivio_DesignTimeLayout.LayoutString = resources.GetString("gridArchivio_DesignTimeLayout.LayoutString")
        Me.gridArchivio.DesignTimeLayout = gridArchivio_DesignTimeLayout
        Me.gridArchivio.DynamicFiltering = True
        Me.gridArchivio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gridArchivio.GroupByBoxVisible = False
        Me.gridArchivio.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.gridArchivio.Location = New System.Drawing.Point(15, 20)
        Me.gridArchivio.Name = "gridArchivio"
        Me.gridArchivio.RepeatHeaders = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.gridArchivio.Size = New System.Drawing.Size(282, 216)
        Me.gridArchivio.TabIndex = 1
        Me.gridArchivio.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.ControlNavigation
        Me.gridArchivio.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'gbTrasfSelezionati
        '
        Me.gbTrasfSelezionati.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbTrasfSelezionati.BackColor = System.Drawing.Color.Transparent
        Me.gbTrasfSelezionati.Controls.Add(Me.gridSelezione)
        Me.gbTrasfSelezionati.Location = New System.Drawing.Point(441, 15)
        Me.gbTrasfSelezionati.Name = "gbTrasfSelezionati"
        Me.gbTrasfSelezionati.Size = New System.Drawing.Size(312, 264)
        Me.gbTrasfSelezionati.TabIndex = 40
        Me.gbTrasfSelezionati.Text = "Trasferimenti Selezionati"
        '
        'gridSelezione
        '
        Me.gridSelezione.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.gridSelezione.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridSelezione.BorderStyle = Janus.Windows.GridEX.BorderStyle.Sunken
        Me.gridSelezione.ColumnAutoResize = True
        gridSelezione_DesignTimeLayout.LayoutString = resources.GetString("gridSelezione_DesignTimeLayout.LayoutString")
        Me.gridSelezione.DesignTimeLayout = gridSelezione_DesignTimeLayout
        Me.gridSelezione.DynamicFiltering = True
        Me.gridSelezione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gridSelezione.GroupByBoxVisible = False
        Me.gridSelezione.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.gridSelezione.Location = New System.Drawing.Point(18, 20)
        Me.gridSelezione.Name = "gridSelezione"
        Me.gridSelezione.RepeatHeaders = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.gridSelezione.Size = New System.Drawing.Size(279, 216)
        Me.gridSelezione.TabIndex = 2
        Me.gridSelezione.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.ControlNavigation
        Me.gridSelezione.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'cbSenzaBolla
        '
        Me.cbSenzaBolla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbSenzaBolla.BackColor = System.Drawing.Color.Transparent
        Me.cbSenzaBolla.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbSenzaBolla.Checked = True
        Me.cbSenzaBolla.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbSenzaBolla.Location = New System.Drawing.Point(355, 228)
        Me.cbSenzaBolla.Name = "cbSenzaBolla"
        Me.cbSenzaBolla.Size = New System.Drawing.Size(111, 23)
        Me.cbSenzaBolla.TabIndex = 43
        Me.cbSenzaBolla.Text = "Senza Bolla"
        '
        'ckBollaBloccata
        '
        Me.ckBollaBloccata.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckBollaBloccata.BackColor = System.Drawing.Color.Transparent
        Me.ckBollaBloccata.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckBollaBloccata.Location = New System.Drawing.Point(355, 250)
        Me.ckBollaBloccata.Name = "ckBollaBloccata"
        Me.ckBollaBloccata.Size = New System.Drawing.Size(96, 23)
        Me.ckBollaBloccata.TabIndex = 50
        Me.ckBollaBloccata.Text = "Bolla Bloccate"
        '
        'btnBloccaBolla
        '
        Me.btnBloccaBolla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBloccaBolla.Location = New System.Drawing.Point(658, 328)
        Me.btnBloccaBolla.Name = "btnBloccaBolla"
        Me.btnBloccaBolla.Size = New System.Drawing.Size(104, 25)
        Me.btnBloccaBolla.TabIndex = 51
        Me.btnBloccaBolla.Text = "Blocca Bolla"
        Me.btnBloccaBolla.UseVisualStyleBackColor = True
        '
        'UiButton1
        '
        Me.UiButton1.Image = My.Resources.Resources.sync_in_32
        Me.UiButton1.ImageSize = New System.Drawing.Size(32, 32)
        Me.UiButton1.Location = New System.Drawing.Point(364, 90)
        Me.UiButton1.Name = "UiButton1"
        Me.UiButton1.Size = New System.Drawing.Size(57, 41)
        Me.UiButton1.TabIndex = 52
        '
        'UiButton2
        '
        Me.UiButton2.Image = My.Resources.Resources.sync_out_32
        Me.UiButton2.ImageSize = New System.Drawing.Size(32, 32)
        Me.UiButton2.Location = New System.Drawing.Point(364, 154)
        Me.UiButton2.Name = "UiButton2"
        Me.UiButton2.Size = New System.Drawing.Size(57, 35)
        Me.UiButton2.TabIndex = 53
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox2.Controls.Add(Me.comboClienti)
        Me.UiGroupBox2.Controls.Add(Me.Label2)
        Me.UiGroupBox2.Controls.Add(Me.Label3)
        Me.UiGroupBox2.Controls.Add(Me.Label1)
        Me.UiGroupBox2.Controls.Add(Me.CalendarCombo1)
        Me.UiGroupBox2.Controls.Add(Me.comboIDNegozio)
        Me.UiGroupBox2.Controls.Add(Me.lblData)
        Me.UiGroupBox2.Controls.Add(Me.comboData)
        Me.UiGroupBox2.Controls.Add(Me.btnVisualizza)
        Me.UiGroupBox2.Location = New System.Drawing.Point(3, 285)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(558, 73)
        Me.UiGroupBox2.TabIndex = 54
        Me.UiGroupBox2.Text = "Filtro"
        Me.UiGroupBox2.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        '
        'comboIDNegozio
        '
        Me.comboIDNegozio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comboIDNegozio.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        comboIDNegozio_DesignTimeLayout.LayoutString = resources.GetString("comboIDNegozio_DesignTimeLayout.LayoutString")
        Me.comboIDNegozio.DesignTimeLayout = comboIDNegozio_DesignTimeLayout
        Me.comboIDNegozio.DisplayMember = "Descrizione"
        Me.comboIDNegozio.Location = New System.Drawing.Point(97, 17)
        Me.comboIDNegozio.Name = "comboIDNegozio"
        Me.comboIDNegozio.SelectedIndex = -1
        Me.comboIDNegozio.SelectedItem = Nothing
        Me.comboIDNegozio.Size = New System.Drawing.Size(222, 21)
        Me.comboIDNegozio.TabIndex = 1
        Me.comboIDNegozio.ValueMember = "Negozio"
        '
        'lblData
        '
        Me.lblData.AutoSize = True
        Me.lblData.Location = New System.Drawing.Point(325, 21)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(26, 13)
        Me.lblData.TabIndex = 2
        Me.lblData.Text = "Dal:"
        '
        'comboData
        '
        Me.comboData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comboData.DropDownCalendar.FirstMonth = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.comboData.DropDownCalendar.Name = ""
        Me.comboData.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2003
        Me.comboData.Location = New System.Drawing.Point(352, 16)
        Me.comboData.Name = "comboData"
        Me.comboData.Nullable = True
        Me.comboData.Size = New System.Drawing.Size(84, 21)
        Me.comboData.TabIndex = 3
        '
        'btnVisualizza
        '
        Me.btnVisualizza.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnVisualizza.Image = My.Resources.Resources.bottone_ok_24
        Me.btnVisualizza.Location = New System.Drawing.Point(456, 37)
        Me.btnVisualizza.Name = "btnVisualizza"
        Me.btnVisualizza.Size = New System.Drawing.Size(96, 23)
        Me.btnVisualizza.TabIndex = 4
        Me.btnVisualizza.Text = "Applica - F8"
        Me.btnVisualizza.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(325, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Al:"
        '
        'CalendarCombo1
        '
        Me.CalendarCombo1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CalendarCombo1.DropDownCalendar.FirstMonth = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.CalendarCombo1.DropDownCalendar.Name = ""
        Me.CalendarCombo1.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2003
        Me.CalendarCombo1.Location = New System.Drawing.Point(352, 43)
        Me.CalendarCombo1.Name = "CalendarCombo1"
        Me.CalendarCombo1.Nullable = True
        Me.CalendarCombo1.Size = New System.Drawing.Size(84, 21)
        Me.CalendarCombo1.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Cessionario:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Cedente:"
        '
        'comboClienti
        '
        Me.comboClienti.BackColor = System.Drawing.Color.White
        Me.comboClienti.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        comboClienti_DesignTimeLayout.LayoutString = resources.GetString("comboClienti_DesignTimeLayout.LayoutString")
        Me.comboClienti.DesignTimeLayout = comboClienti_DesignTimeLayout
        Me.comboClienti.DisplayMember = "RagioneSociale"
        Me.comboClienti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboClienti.Location = New System.Drawing.Point(97, 45)
        Me.comboClienti.Name = "comboClienti"
        Me.comboClienti.SelectedIndex = -1
        Me.comboClienti.SelectedItem = Nothing
        Me.comboClienti.Size = New System.Drawing.Size(222, 20)
        Me.comboClienti.TabIndex = 11
        Me.comboClienti.ValueMember = "IDCliente"
        '
        'viewAssociaTrasferimenti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Name = "viewAssociaTrasferimenti"
        Me.Size = New System.Drawing.Size(784, 419)
        Me.Controls.SetChildIndex(Me.BottomRebar1, 0)
        Me.Controls.SetChildIndex(Me.RightRebar1, 0)
        Me.Controls.SetChildIndex(Me.LeftRebar1, 0)
        Me.Controls.SetChildIndex(Me.TopRebar1, 0)
        Me.Controls.SetChildIndex(Me.uiPanelProva, 0)
        CType(Me.cmdViewManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TopRebar1.ResumeLayout(False)
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdViewMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanelProva, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanelProva.ResumeLayout(False)
        Me.uiPanelProvaContainer.ResumeLayout(False)
        CType(Me.gbListaTrasferimenti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbListaTrasferimenti.ResumeLayout(False)
        CType(Me.gridArchivio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gbTrasfSelezionati, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTrasfSelezionati.ResumeLayout(False)
        CType(Me.gridSelezione, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        Me.UiGroupBox2.PerformLayout()
        CType(Me.comboIDNegozio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.comboClienti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnAssegnaBolla As System.Windows.Forms.Button
    Friend WithEvents gbListaTrasferimenti As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents gbTrasfSelezionati As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents cbSenzaBolla As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents ckBollaBloccata As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents btnBloccaBolla As System.Windows.Forms.Button
    Friend WithEvents gridArchivio As Janus.Windows.GridEX.GridEX
    Friend WithEvents gridSelezione As Janus.Windows.GridEX.GridEX
    Friend WithEvents UiButton2 As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiButton1 As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents comboIDNegozio As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents comboData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents btnVisualizza As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CalendarCombo1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents comboClienti As Janus.Windows.GridEX.EditControls.MultiColumnCombo

End Class
