<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class viewPackingList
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
        Me.grdPL = New Janus.Windows.GridEX.GridEX()
        Me.lblNrPL = New System.Windows.Forms.Label()
        Me.btnLeggi = New Janus.Windows.EditControls.UIButton()
        Me.btnImporta = New Janus.Windows.EditControls.UIButton()
        Me.btnEsci = New Janus.Windows.EditControls.UIButton()
        Me.cmdLeggi = New Janus.Windows.UI.CommandBars.UICommand("Leggi")
        Me.cmdImporta = New Janus.Windows.UI.CommandBars.UICommand("Importa")
        Me.cmdEsci = New Janus.Windows.UI.CommandBars.UICommand("Esci")
        CType(Me.grdPL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanelProva.SuspendLayout()
        Me.uiPanelProvaContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdViewManager
        '
        Me.cmdViewManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.cmdLeggi, Me.cmdImporta, Me.cmdEsci})
        '
        'uiPanelProva
        '
        Me.uiPanelProva.Size = New System.Drawing.Size(778, 448)
        Me.uiPanelProva.Text = "Carica Packing List"
        '
        'uiPanelProvaContainer
        '
        Me.uiPanelProvaContainer.Controls.Add(Me.grdPL)
        Me.uiPanelProvaContainer.Controls.Add(Me.lblNrPL)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnLeggi)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnImporta)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnEsci)
        Me.uiPanelProvaContainer.Size = New System.Drawing.Size(776, 424)
        '
        'grdPL
        '
        Me.grdPL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdPL.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.False
        Me.grdPL.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
        Me.grdPL.ColumnAutoResize = True
        Me.grdPL.GroupByBoxVisible = False
        Me.grdPL.Location = New System.Drawing.Point(12, 12)
        Me.grdPL.Name = "grdPL"
        Me.grdPL.Size = New System.Drawing.Size(752, 363)
        Me.grdPL.TabIndex = 0
        '
        'lblNrPL
        '
        Me.lblNrPL.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.lblNrPL.AutoSize = True
        Me.lblNrPL.BackColor = System.Drawing.Color.Transparent
        Me.lblNrPL.Location = New System.Drawing.Point(12, 393)
        Me.lblNrPL.Name = "lblNrPL"
        Me.lblNrPL.Size = New System.Drawing.Size(300, 13)
        Me.lblNrPL.TabIndex = 1
        Me.lblNrPL.Text = "N. PackingList: "
        '
        'btnLeggi
        '
        Me.btnLeggi.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnLeggi.Location = New System.Drawing.Point(422, 387)
        Me.btnLeggi.Name = "btnLeggi"
        Me.btnLeggi.Size = New System.Drawing.Size(110, 25)
        Me.btnLeggi.TabIndex = 2
        Me.btnLeggi.Text = "Leggi - F5"
        Me.btnLeggi.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnImporta
        '
        Me.btnImporta.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnImporta.Image = My.Resources.Resources.bottone_ok_24
        Me.btnImporta.Location = New System.Drawing.Point(538, 387)
        Me.btnImporta.Name = "btnImporta"
        Me.btnImporta.Size = New System.Drawing.Size(110, 25)
        Me.btnImporta.TabIndex = 3
        Me.btnImporta.Text = "Importa - F10"
        Me.btnImporta.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnEsci
        '
        Me.btnEsci.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnEsci.Image = My.Resources.Resources.button_cancel_24
        Me.btnEsci.Location = New System.Drawing.Point(654, 387)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(110, 25)
        Me.btnEsci.TabIndex = 4
        Me.btnEsci.Text = "Esci - F4"
        Me.btnEsci.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdLeggi
        '
        Me.cmdLeggi.Key = "Leggi"
        Me.cmdLeggi.Name = "cmdLeggi"
        Me.cmdLeggi.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.cmdLeggi.Text = "Leggi - F5"
        '
        'cmdImporta
        '
        Me.cmdImporta.Key = "Importa"
        Me.cmdImporta.Name = "cmdImporta"
        Me.cmdImporta.Shortcut = System.Windows.Forms.Shortcut.F10
        Me.cmdImporta.Text = "Importa - F10"
        '
        'cmdEsci
        '
        Me.cmdEsci.Key = "Esci"
        Me.cmdEsci.Name = "cmdEsci"
        Me.cmdEsci.Shortcut = System.Windows.Forms.Shortcut.F4
        Me.cmdEsci.Text = "Esci - F4"
        '
        'viewPackingList
        '
        Me.Name = "viewPackingList"
        Me.Size = New System.Drawing.Size(784, 480)
        Me.Controls.SetChildIndex(Me.uiPanelProva, 0)
        CType(Me.grdPL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanelProvaContainer.ResumeLayout(False)
        Me.uiPanelProvaContainer.PerformLayout()
        Me.uiPanelProva.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdPL As Janus.Windows.GridEX.GridEX
    Friend WithEvents lblNrPL As System.Windows.Forms.Label
    Friend WithEvents btnLeggi As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnImporta As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnEsci As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdLeggi As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdImporta As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdEsci As Janus.Windows.UI.CommandBars.UICommand
End Class
