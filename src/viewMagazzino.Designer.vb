<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class viewMagazzino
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
        Me.lblArticolo = New System.Windows.Forms.Label()
        Me.edArticolo = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.chkAncheZero = New Janus.Windows.EditControls.UICheckBox()
        Me.grdGiacenze = New Janus.Windows.GridEX.GridEX()
        Me.lblTotale = New System.Windows.Forms.Label()
        Me.btnCerca = New Janus.Windows.EditControls.UIButton()
        Me.btnEsci = New Janus.Windows.EditControls.UIButton()
        Me.cmdCerca = New Janus.Windows.UI.CommandBars.UICommand("Cerca")
        Me.cmdEsci = New Janus.Windows.UI.CommandBars.UICommand("Esci")
        CType(Me.grdGiacenze, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanelProva.SuspendLayout()
        Me.uiPanelProvaContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdViewManager
        '
        Me.cmdViewManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.cmdCerca, Me.cmdEsci})
        '
        'uiPanelProva
        '
        Me.uiPanelProva.Size = New System.Drawing.Size(778, 448)
        Me.uiPanelProva.Text = "Situazione Magazzino"
        '
        'uiPanelProvaContainer
        '
        Me.uiPanelProvaContainer.Controls.Add(Me.lblNegozio)
        Me.uiPanelProvaContainer.Controls.Add(Me.cmbNegozio)
        Me.uiPanelProvaContainer.Controls.Add(Me.lblArticolo)
        Me.uiPanelProvaContainer.Controls.Add(Me.edArticolo)
        Me.uiPanelProvaContainer.Controls.Add(Me.chkAncheZero)
        Me.uiPanelProvaContainer.Controls.Add(Me.grdGiacenze)
        Me.uiPanelProvaContainer.Controls.Add(Me.lblTotale)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnCerca)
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
        'lblArticolo
        '
        Me.lblArticolo.AutoSize = True
        Me.lblArticolo.BackColor = System.Drawing.Color.Transparent
        Me.lblArticolo.Location = New System.Drawing.Point(360, 15)
        Me.lblArticolo.Name = "lblArticolo"
        Me.lblArticolo.Size = New System.Drawing.Size(60, 13)
        Me.lblArticolo.TabIndex = 2
        Me.lblArticolo.Text = "Articolo:"
        '
        'edArticolo
        '
        Me.edArticolo.MaxLength = 50
        Me.edArticolo.Location = New System.Drawing.Point(425, 12)
        Me.edArticolo.Name = "edArticolo"
        Me.edArticolo.Size = New System.Drawing.Size(140, 20)
        Me.edArticolo.TabIndex = 3
        '
        'chkAncheZero
        '
        Me.chkAncheZero.Location = New System.Drawing.Point(580, 12)
        Me.chkAncheZero.Name = "chkAncheZero"
        Me.chkAncheZero.Size = New System.Drawing.Size(170, 20)
        Me.chkAncheZero.TabIndex = 4
        Me.chkAncheZero.Text = "Anche giacenze a zero"
        Me.chkAncheZero.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'grdGiacenze
        '
        Me.grdGiacenze.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdGiacenze.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.False
        Me.grdGiacenze.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
        Me.grdGiacenze.ColumnAutoResize = True
        Me.grdGiacenze.GroupByBoxVisible = False
        Me.grdGiacenze.Location = New System.Drawing.Point(12, 40)
        Me.grdGiacenze.Name = "grdGiacenze"
        Me.grdGiacenze.Size = New System.Drawing.Size(752, 335)
        Me.grdGiacenze.TabIndex = 5
        '
        'lblTotale
        '
        Me.lblTotale.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.lblTotale.AutoSize = True
        Me.lblTotale.BackColor = System.Drawing.Color.Transparent
        Me.lblTotale.Location = New System.Drawing.Point(12, 393)
        Me.lblTotale.Name = "lblTotale"
        Me.lblTotale.Size = New System.Drawing.Size(400, 13)
        Me.lblTotale.TabIndex = 6
        '
        'btnCerca
        '
        Me.btnCerca.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnCerca.Image = My.Resources.Resources.bottone_ok_24
        Me.btnCerca.Location = New System.Drawing.Point(538, 387)
        Me.btnCerca.Name = "btnCerca"
        Me.btnCerca.Size = New System.Drawing.Size(110, 25)
        Me.btnCerca.TabIndex = 7
        Me.btnCerca.Text = "Cerca - F5"
        Me.btnCerca.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnEsci
        '
        Me.btnEsci.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnEsci.Image = My.Resources.Resources.button_cancel_24
        Me.btnEsci.Location = New System.Drawing.Point(654, 387)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(110, 25)
        Me.btnEsci.TabIndex = 8
        Me.btnEsci.Text = "Esci - F4"
        Me.btnEsci.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdCerca
        '
        Me.cmdCerca.Key = "Cerca"
        Me.cmdCerca.Name = "cmdCerca"
        Me.cmdCerca.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.cmdCerca.Text = "Cerca - F5"
        '
        'cmdEsci
        '
        Me.cmdEsci.Key = "Esci"
        Me.cmdEsci.Name = "cmdEsci"
        Me.cmdEsci.Shortcut = System.Windows.Forms.Shortcut.F4
        Me.cmdEsci.Text = "Esci - F4"
        '
        'viewMagazzino
        '
        Me.Name = "viewMagazzino"
        Me.Size = New System.Drawing.Size(784, 480)
        Me.Controls.SetChildIndex(Me.uiPanelProva, 0)
        CType(Me.grdGiacenze, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanelProvaContainer.ResumeLayout(False)
        Me.uiPanelProvaContainer.PerformLayout()
        Me.uiPanelProva.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblNegozio As System.Windows.Forms.Label
    Friend WithEvents cmbNegozio As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents lblArticolo As System.Windows.Forms.Label
    Friend WithEvents edArticolo As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents chkAncheZero As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents grdGiacenze As Janus.Windows.GridEX.GridEX
    Friend WithEvents lblTotale As System.Windows.Forms.Label
    Friend WithEvents btnCerca As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnEsci As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdCerca As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdEsci As Janus.Windows.UI.CommandBars.UICommand
End Class
