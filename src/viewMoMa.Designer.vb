<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class viewMoMa
    Inherits DorvoRio.viewBase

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
        Me.lblNegozio = New System.Windows.Forms.Label()
        Me.cmbNegozio = New Janus.Windows.EditControls.UIComboBox()
        Me.lblData = New System.Windows.Forms.Label()
        Me.ccData = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.lblNote = New System.Windows.Forms.Label()
        Me.edNote = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.lblTipo = New System.Windows.Forms.Label()
        Me.cmbTipo = New Janus.Windows.EditControls.UIComboBox()
        Me.lblArticolo = New System.Windows.Forms.Label()
        Me.edArticolo = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.btnAggiungi = New Janus.Windows.EditControls.UIButton()
        Me.grdRighe = New Janus.Windows.GridEX.GridEX()
        Me.btnElimina = New Janus.Windows.EditControls.UIButton()
        Me.btnSalva = New Janus.Windows.EditControls.UIButton()
        Me.btnEsci = New Janus.Windows.EditControls.UIButton()
        Me.cmdAggiungi = New Janus.Windows.UI.CommandBars.UICommand("Aggiungi")
        Me.cmdElimina = New Janus.Windows.UI.CommandBars.UICommand("Elimina")
        Me.cmdSalva = New Janus.Windows.UI.CommandBars.UICommand("Salva")
        Me.cmdEsci = New Janus.Windows.UI.CommandBars.UICommand("Esci")
        CType(Me.grdRighe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanelProva.SuspendLayout()
        Me.uiPanelProvaContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdViewManager
        '
        Me.cmdViewManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.cmdAggiungi, Me.cmdElimina, Me.cmdSalva, Me.cmdEsci})
        '
        'uiPanelProva
        '
        Me.uiPanelProva.Size = New System.Drawing.Size(778, 448)
        Me.uiPanelProva.Text = "Rettifiche di Magazzino"
        '
        'uiPanelProvaContainer
        '
        Me.uiPanelProvaContainer.Controls.Add(Me.lblNegozio)
        Me.uiPanelProvaContainer.Controls.Add(Me.cmbNegozio)
        Me.uiPanelProvaContainer.Controls.Add(Me.lblData)
        Me.uiPanelProvaContainer.Controls.Add(Me.ccData)
        Me.uiPanelProvaContainer.Controls.Add(Me.lblNote)
        Me.uiPanelProvaContainer.Controls.Add(Me.edNote)
        Me.uiPanelProvaContainer.Controls.Add(Me.lblTipo)
        Me.uiPanelProvaContainer.Controls.Add(Me.cmbTipo)
        Me.uiPanelProvaContainer.Controls.Add(Me.lblArticolo)
        Me.uiPanelProvaContainer.Controls.Add(Me.edArticolo)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnAggiungi)
        Me.uiPanelProvaContainer.Controls.Add(Me.grdRighe)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnElimina)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnSalva)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnEsci)
        Me.uiPanelProvaContainer.Size = New System.Drawing.Size(776, 424)
        '
        'lblNegozio
        '
        Me.lblNegozio.AutoSize = True
        Me.lblNegozio.BackColor = System.Drawing.Color.Transparent
        Me.lblNegozio.Location = New System.Drawing.Point(12, 15)
        Me.lblNegozio.Name = "lblNegozio"
        Me.lblNegozio.Size = New System.Drawing.Size(60, 13)
        Me.lblNegozio.TabIndex = 0
        Me.lblNegozio.Text = "Negozio:"
        '
        'cmbNegozio
        '
        Me.cmbNegozio.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbNegozio.Location = New System.Drawing.Point(80, 12)
        Me.cmbNegozio.Name = "cmbNegozio"
        Me.cmbNegozio.Size = New System.Drawing.Size(260, 20)
        Me.cmbNegozio.TabIndex = 1
        '
        'lblData
        '
        Me.lblData.AutoSize = True
        Me.lblData.BackColor = System.Drawing.Color.Transparent
        Me.lblData.Location = New System.Drawing.Point(360, 15)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(40, 13)
        Me.lblData.TabIndex = 2
        Me.lblData.Text = "Data:"
        '
        'ccData
        '
        Me.ccData.Nullable = False
        Me.ccData.Location = New System.Drawing.Point(405, 12)
        Me.ccData.Name = "ccData"
        Me.ccData.Size = New System.Drawing.Size(120, 20)
        Me.ccData.TabIndex = 3
        '
        'lblNote
        '
        Me.lblNote.AutoSize = True
        Me.lblNote.BackColor = System.Drawing.Color.Transparent
        Me.lblNote.Location = New System.Drawing.Point(12, 43)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(60, 13)
        Me.lblNote.TabIndex = 4
        Me.lblNote.Text = "Note:"
        '
        'edNote
        '
        Me.edNote.MaxLength = 50
        Me.edNote.Location = New System.Drawing.Point(80, 40)
        Me.edNote.Name = "edNote"
        Me.edNote.Size = New System.Drawing.Size(445, 20)
        Me.edNote.TabIndex = 5
        '
        'lblTipo
        '
        Me.lblTipo.AutoSize = True
        Me.lblTipo.BackColor = System.Drawing.Color.Transparent
        Me.lblTipo.Location = New System.Drawing.Point(12, 71)
        Me.lblTipo.Name = "lblTipo"
        Me.lblTipo.Size = New System.Drawing.Size(60, 13)
        Me.lblTipo.TabIndex = 6
        Me.lblTipo.Text = "Tipo:"
        '
        'cmbTipo
        '
        Me.cmbTipo.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbTipo.Location = New System.Drawing.Point(80, 68)
        Me.cmbTipo.Name = "cmbTipo"
        Me.cmbTipo.Size = New System.Drawing.Size(120, 20)
        Me.cmbTipo.TabIndex = 7
        '
        'lblArticolo
        '
        Me.lblArticolo.AutoSize = True
        Me.lblArticolo.BackColor = System.Drawing.Color.Transparent
        Me.lblArticolo.Location = New System.Drawing.Point(215, 71)
        Me.lblArticolo.Name = "lblArticolo"
        Me.lblArticolo.Size = New System.Drawing.Size(60, 13)
        Me.lblArticolo.TabIndex = 8
        Me.lblArticolo.Text = "Articolo:"
        '
        'edArticolo
        '
        Me.edArticolo.MaxLength = 50
        Me.edArticolo.Location = New System.Drawing.Point(280, 68)
        Me.edArticolo.Name = "edArticolo"
        Me.edArticolo.Size = New System.Drawing.Size(150, 20)
        Me.edArticolo.TabIndex = 9
        '
        'btnAggiungi
        '
        Me.btnAggiungi.Location = New System.Drawing.Point(440, 66)
        Me.btnAggiungi.Name = "btnAggiungi"
        Me.btnAggiungi.Size = New System.Drawing.Size(110, 25)
        Me.btnAggiungi.TabIndex = 10
        Me.btnAggiungi.Text = "Aggiungi - F5"
        Me.btnAggiungi.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'grdRighe
        '
        Me.grdRighe.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdRighe.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.True
        Me.grdRighe.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
        Me.grdRighe.ColumnAutoResize = True
        Me.grdRighe.GroupByBoxVisible = False
        Me.grdRighe.Location = New System.Drawing.Point(12, 98)
        Me.grdRighe.Name = "grdRighe"
        Me.grdRighe.Size = New System.Drawing.Size(752, 277)
        Me.grdRighe.TabIndex = 11
        '
        'btnElimina
        '
        Me.btnElimina.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnElimina.Location = New System.Drawing.Point(422, 387)
        Me.btnElimina.Name = "btnElimina"
        Me.btnElimina.Size = New System.Drawing.Size(110, 25)
        Me.btnElimina.TabIndex = 12
        Me.btnElimina.Text = "Elimina riga - F8"
        Me.btnElimina.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnSalva
        '
        Me.btnSalva.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnSalva.Image = My.Resources.Resources.bottone_ok_24
        Me.btnSalva.Location = New System.Drawing.Point(538, 387)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Size = New System.Drawing.Size(110, 25)
        Me.btnSalva.TabIndex = 13
        Me.btnSalva.Text = "Salva - F10"
        Me.btnSalva.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnEsci
        '
        Me.btnEsci.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnEsci.Image = My.Resources.Resources.button_cancel_24
        Me.btnEsci.Location = New System.Drawing.Point(654, 387)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(110, 25)
        Me.btnEsci.TabIndex = 14
        Me.btnEsci.Text = "Esci - F4"
        Me.btnEsci.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdAggiungi
        '
        Me.cmdAggiungi.Key = "Aggiungi"
        Me.cmdAggiungi.Name = "cmdAggiungi"
        Me.cmdAggiungi.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.cmdAggiungi.Text = "Aggiungi - F5"
        '
        'cmdElimina
        '
        Me.cmdElimina.Key = "Elimina"
        Me.cmdElimina.Name = "cmdElimina"
        Me.cmdElimina.Shortcut = System.Windows.Forms.Shortcut.F8
        Me.cmdElimina.Text = "Elimina riga - F8"
        '
        'cmdSalva
        '
        Me.cmdSalva.Key = "Salva"
        Me.cmdSalva.Name = "cmdSalva"
        Me.cmdSalva.Shortcut = System.Windows.Forms.Shortcut.F10
        Me.cmdSalva.Text = "Salva - F10"
        '
        'cmdEsci
        '
        Me.cmdEsci.Key = "Esci"
        Me.cmdEsci.Name = "cmdEsci"
        Me.cmdEsci.Shortcut = System.Windows.Forms.Shortcut.F4
        Me.cmdEsci.Text = "Esci - F4"
        '
        'viewMoMa
        '
        Me.Name = "viewMoMa"
        Me.Size = New System.Drawing.Size(784, 480)
        Me.Controls.SetChildIndex(Me.uiPanelProva, 0)
        CType(Me.grdRighe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanelProvaContainer.ResumeLayout(False)
        Me.uiPanelProvaContainer.PerformLayout()
        Me.uiPanelProva.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblNegozio As System.Windows.Forms.Label
    Friend WithEvents cmbNegozio As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents ccData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents edNote As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents lblTipo As System.Windows.Forms.Label
    Friend WithEvents cmbTipo As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents lblArticolo As System.Windows.Forms.Label
    Friend WithEvents edArticolo As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents btnAggiungi As Janus.Windows.EditControls.UIButton
    Friend WithEvents grdRighe As Janus.Windows.GridEX.GridEX
    Friend WithEvents btnElimina As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnSalva As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnEsci As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdAggiungi As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdElimina As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdSalva As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdEsci As Janus.Windows.UI.CommandBars.UICommand
End Class
