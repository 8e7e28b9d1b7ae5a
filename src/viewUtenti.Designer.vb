<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class viewUtenti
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim IDNegozioLabel As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim cmbIDNegozio_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(viewUtenti))
        Dim gridUtenti_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.btnSalva = New Janus.Windows.EditControls.UIButton
        Me.btnEsci = New Janus.Windows.EditControls.UIButton
        Me.gSelezione = New Janus.Windows.EditControls.UIGroupBox
        Me.gridUtenti = New Janus.Windows.GridEX.GridEX
        Me.gUtente = New Janus.Windows.EditControls.UIGroupBox
        Me.cmbIDNegozio = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.comboTipo = New Janus.Windows.EditControls.UIComboBox
        Me.edConfermaPsw = New Janus.Windows.GridEX.EditControls.EditBox
        Me.lblConfermaPsw = New System.Windows.Forms.Label
        Me.edNome = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.edPassword = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.edDescrizione = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmdEsci = New Janus.Windows.UI.CommandBars.UICommand("Esci")
        Me.cmdConferma = New Janus.Windows.UI.CommandBars.UICommand("Conferma")
        Me.cmdNuovo = New Janus.Windows.UI.CommandBars.UICommand("Nuovo")
        Me.cmdCancella = New Janus.Windows.UI.CommandBars.UICommand("Cancella")
        Me.Nuovo1 = New Janus.Windows.UI.CommandBars.UICommand("Nuovo")
        Me.Separator1 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Cancella1 = New Janus.Windows.UI.CommandBars.UICommand("Cancella")
        Me.Separator2 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        IDNegozioLabel = New System.Windows.Forms.Label
        Label3 = New System.Windows.Forms.Label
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
        CType(Me.gSelezione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gSelezione.SuspendLayout()
        CType(Me.gridUtenti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gUtente, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gUtente.SuspendLayout()
        CType(Me.cmbIDNegozio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdViewManager
        '
        Me.cmdViewManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.cmdEsci, Me.cmdConferma, Me.cmdNuovo, Me.cmdCancella})
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.DefaultPanelSettings.ActiveCaptionMode = Janus.Windows.UI.Dock.ActiveCaptionMode.WholeCaption
        Me.UiPanelManager1.DefaultPanelSettings.AutoHideButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.CaptionDoubleClickAction = Janus.Windows.UI.Dock.CaptionDoubleClickAction.Float
        Me.UiPanelManager1.DefaultPanelSettings.CaptionStyle = Janus.Windows.UI.Dock.PanelCaptionStyle.VS2005ToolWindow
        Me.UiPanelManager1.DefaultPanelSettings.CloseButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.VS2003
        Me.uiPanelProva.Id = New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelProva)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(778, 385), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'TopRebar1
        '
        Me.TopRebar1.Size = New System.Drawing.Size(784, 28)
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
        Me.cmdViewMain.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.Nuovo1, Me.Separator1, Me.Cancella1, Me.Separator2})
        Me.cmdViewMain.Size = New System.Drawing.Size(784, 28)
        '
        'uiPanelProva
        '
        Me.uiPanelProva.Location = New System.Drawing.Point(3, 31)
        Me.uiPanelProva.Size = New System.Drawing.Size(778, 385)
        Me.uiPanelProva.Text = "Gestione Utenti"
        '
        'uiPanelProvaContainer
        '
        Me.uiPanelProvaContainer.Controls.Add(Me.btnSalva)
        Me.uiPanelProvaContainer.Controls.Add(Me.gSelezione)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnEsci)
        Me.uiPanelProvaContainer.Controls.Add(Me.gUtente)
        Me.uiPanelProvaContainer.Size = New System.Drawing.Size(776, 361)
        '
        'IDNegozioLabel
        '
        IDNegozioLabel.BackColor = System.Drawing.Color.Transparent
        IDNegozioLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        IDNegozioLabel.Location = New System.Drawing.Point(38, 129)
        IDNegozioLabel.Name = "IDNegozioLabel"
        IDNegozioLabel.Size = New System.Drawing.Size(62, 13)
        IDNegozioLabel.TabIndex = 7
        IDNegozioLabel.Text = "Tipo:"
        '
        'Label3
        '
        Label3.BackColor = System.Drawing.Color.Transparent
        Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label3.Location = New System.Drawing.Point(35, 162)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(62, 26)
        Label3.TabIndex = 16
        Label3.Text = "Negozio associato:"
        '
        'btnSalva
        '
        Me.btnSalva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalva.Image = My.Resources.Resources.bottone_ok_24
        Me.btnSalva.Location = New System.Drawing.Point(541, 320)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Size = New System.Drawing.Size(102, 23)
        Me.btnSalva.TabIndex = 2
        Me.btnSalva.Text = "Aggiorna - F10"
        Me.btnSalva.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnEsci
        '
        Me.btnEsci.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEsci.Image = My.Resources.Resources.button_cancel_24
        Me.btnEsci.Location = New System.Drawing.Point(649, 320)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(102, 23)
        Me.btnEsci.TabIndex = 3
        Me.btnEsci.Text = "Esci - F4"
        Me.btnEsci.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'gSelezione
        '
        Me.gSelezione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gSelezione.BackColor = System.Drawing.Color.Transparent
        Me.gSelezione.Controls.Add(Me.gridUtenti)
        Me.gSelezione.Location = New System.Drawing.Point(28, 17)
        Me.gSelezione.Name = "gSelezione"
        Me.gSelezione.Size = New System.Drawing.Size(293, 281)
        Me.gSelezione.TabIndex = 0
        Me.gSelezione.Text = "Seleziona Utente"
        '
        'gridUtenti
        '
        Me.gridUtenti.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridUtenti.ColumnAutoResize = True
        gridUtenti_DesignTimeLayout.LayoutString = resources.GetString("gridUtenti_DesignTimeLayout.LayoutString")
        Me.gridUtenti.DesignTimeLayout = gridUtenti_DesignTimeLayout
        Me.gridUtenti.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gridUtenti.GroupByBoxVisible = False
        Me.gridUtenti.HideSelection = Janus.Windows.GridEX.HideSelection.HighlightInactive
        Me.gridUtenti.Location = New System.Drawing.Point(18, 25)
        Me.gridUtenti.Name = "gridUtenti"
        Me.gridUtenti.Size = New System.Drawing.Size(254, 245)
        Me.gridUtenti.TabIndex = 0
        Me.gridUtenti.VisualStyle = Janus.Windows.GridEX.VisualStyle.OfficeXP
        '
        'gUtente
        '
        Me.gUtente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gUtente.BackColor = System.Drawing.Color.Transparent
        Me.gUtente.Controls.Add(Me.cmbIDNegozio)
        Me.gUtente.Controls.Add(Label3)
        Me.gUtente.Controls.Add(Me.comboTipo)
        Me.gUtente.Controls.Add(Me.edConfermaPsw)
        Me.gUtente.Controls.Add(Me.lblConfermaPsw)
        Me.gUtente.Controls.Add(Me.edNome)
        Me.gUtente.Controls.Add(Me.Label1)
        Me.gUtente.Controls.Add(IDNegozioLabel)
        Me.gUtente.Controls.Add(Me.edPassword)
        Me.gUtente.Controls.Add(Me.Label4)
        Me.gUtente.Controls.Add(Me.edDescrizione)
        Me.gUtente.Controls.Add(Me.Label2)
        Me.gUtente.Location = New System.Drawing.Point(347, 17)
        Me.gUtente.Name = "gUtente"
        Me.gUtente.Size = New System.Drawing.Size(405, 281)
        Me.gUtente.TabIndex = 1
        Me.gUtente.Text = "Dati Utente"
        '
        'cmbIDNegozio
        '
        Me.cmbIDNegozio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        cmbIDNegozio_DesignTimeLayout.LayoutString = resources.GetString("cmbIDNegozio_DesignTimeLayout.LayoutString")
        Me.cmbIDNegozio.DesignTimeLayout = cmbIDNegozio_DesignTimeLayout
        Me.cmbIDNegozio.DisplayMember = "Descrizione"
        Me.cmbIDNegozio.Location = New System.Drawing.Point(101, 166)
        Me.cmbIDNegozio.Name = "cmbIDNegozio"
        Me.cmbIDNegozio.SelectedIndex = -1
        Me.cmbIDNegozio.SelectedItem = Nothing
        Me.cmbIDNegozio.Size = New System.Drawing.Size(267, 21)
        Me.cmbIDNegozio.TabIndex = 30
        Me.cmbIDNegozio.ValueMember = "Negozio"
        '
        'comboTipo
        '
        Me.comboTipo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comboTipo.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.comboTipo.Location = New System.Drawing.Point(101, 124)
        Me.comboTipo.Name = "comboTipo"
        Me.comboTipo.Size = New System.Drawing.Size(267, 21)
        Me.comboTipo.TabIndex = 2
        '
        'edConfermaPsw
        '
        Me.edConfermaPsw.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edConfermaPsw.BackColor = System.Drawing.Color.White
        Me.edConfermaPsw.Location = New System.Drawing.Point(101, 249)
        Me.edConfermaPsw.MaxLength = 50
        Me.edConfermaPsw.Name = "edConfermaPsw"
        Me.edConfermaPsw.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.edConfermaPsw.Size = New System.Drawing.Size(267, 21)
        Me.edConfermaPsw.TabIndex = 4
        Me.edConfermaPsw.Visible = False
        '
        'lblConfermaPsw
        '
        Me.lblConfermaPsw.Location = New System.Drawing.Point(35, 241)
        Me.lblConfermaPsw.Name = "lblConfermaPsw"
        Me.lblConfermaPsw.Size = New System.Drawing.Size(65, 29)
        Me.lblConfermaPsw.TabIndex = 14
        Me.lblConfermaPsw.Text = "Conferma Password:"
        Me.lblConfermaPsw.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.lblConfermaPsw.Visible = False
        '
        'edNome
        '
        Me.edNome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edNome.BackColor = System.Drawing.Color.White
        Me.edNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edNome.Location = New System.Drawing.Point(101, 25)
        Me.edNome.MaxLength = 50
        Me.edNome.Name = "edNome"
        Me.edNome.Size = New System.Drawing.Size(267, 20)
        Me.edNome.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(35, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Nome:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edPassword
        '
        Me.edPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edPassword.BackColor = System.Drawing.Color.White
        Me.edPassword.Location = New System.Drawing.Point(101, 208)
        Me.edPassword.MaxLength = 50
        Me.edPassword.Name = "edPassword"
        Me.edPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.edPassword.Size = New System.Drawing.Size(267, 21)
        Me.edPassword.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(35, 213)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Password:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edDescrizione
        '
        Me.edDescrizione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edDescrizione.BackColor = System.Drawing.Color.White
        Me.edDescrizione.Location = New System.Drawing.Point(101, 66)
        Me.edDescrizione.MaxLength = 255
        Me.edDescrizione.Multiline = True
        Me.edDescrizione.Name = "edDescrizione"
        Me.edDescrizione.Size = New System.Drawing.Size(267, 37)
        Me.edDescrizione.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(35, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Descrizione:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdEsci
        '
        Me.cmdEsci.Key = "Esci"
        Me.cmdEsci.Name = "cmdEsci"
        Me.cmdEsci.Shortcut = System.Windows.Forms.Shortcut.F4
        Me.cmdEsci.Text = "Esci - F4"
        '
        'cmdConferma
        '
        Me.cmdConferma.Key = "Conferma"
        Me.cmdConferma.Name = "cmdConferma"
        Me.cmdConferma.Shortcut = System.Windows.Forms.Shortcut.F10
        Me.cmdConferma.Text = "Conferma - F10"
        '
        'cmdNuovo
        '
        Me.cmdNuovo.Key = "Nuovo"
        Me.cmdNuovo.Name = "cmdNuovo"
        Me.cmdNuovo.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.cmdNuovo.Text = "Nuovo - F1"
        '
        'cmdCancella
        '
        Me.cmdCancella.Key = "Cancella"
        Me.cmdCancella.Name = "cmdCancella"
        Me.cmdCancella.Shortcut = System.Windows.Forms.Shortcut.F2
        Me.cmdCancella.Text = "Cancella - F2"
        '
        'Nuovo1
        '
        Me.Nuovo1.Key = "Nuovo"
        Me.Nuovo1.Name = "Nuovo1"
        '
        'Separator1
        '
        Me.Separator1.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator1.Key = "Separator"
        Me.Separator1.Name = "Separator1"
        '
        'Cancella1
        '
        Me.Cancella1.Key = "Cancella"
        Me.Cancella1.Name = "Cancella1"
        '
        'Separator2
        '
        Me.Separator2.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator2.Key = "Separator"
        Me.Separator2.Name = "Separator2"
        '
        'viewUtenti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Name = "viewUtenti"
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
        CType(Me.gSelezione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gSelezione.ResumeLayout(False)
        CType(Me.gridUtenti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gUtente, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gUtente.ResumeLayout(False)
        Me.gUtente.PerformLayout()
        CType(Me.cmbIDNegozio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnSalva As Janus.Windows.EditControls.UIButton
    Friend WithEvents gSelezione As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents btnEsci As Janus.Windows.EditControls.UIButton
    Friend WithEvents gUtente As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents edNome As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents edPassword As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents edDescrizione As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdEsci As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdConferma As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdNuovo As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdCancella As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Nuovo1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Cancella1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents edConfermaPsw As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents lblConfermaPsw As System.Windows.Forms.Label
    Friend WithEvents gridUtenti As Janus.Windows.GridEX.GridEX
    Friend WithEvents comboTipo As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbIDNegozio As Janus.Windows.GridEX.EditControls.MultiColumnCombo

End Class
