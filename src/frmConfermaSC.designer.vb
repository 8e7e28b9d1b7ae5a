<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfermaSC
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
        Me.components = New System.ComponentModel.Container
        Dim TotaleVersatoLabel As System.Windows.Forms.Label
        Dim Label1 As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim Label4 As System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.edVersato = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiPanel0 = New Janus.Windows.UI.Dock.UIPanel
        Me.uiPanel0Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.gPagamento = New Janus.Windows.EditControls.UIGroupBox
        Me.btnPagamentoConCarta = New Janus.Windows.EditControls.UIButton
        Me.btnPagamentoInContanti = New Janus.Windows.EditControls.UIButton
        Me.btnPagamentoConPos = New Janus.Windows.EditControls.UIButton
        Me.edResto = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.gDatiScontrino = New Janus.Windows.EditControls.UIGroupBox
        Me.edTotale = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.edTotaleScontato = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.edDeduzione = New Janus.Windows.GridEX.EditControls.NumericEditBox
        TotaleVersatoLabel = New System.Windows.Forms.Label
        Label1 = New System.Windows.Forms.Label
        Label3 = New System.Windows.Forms.Label
        Label4 = New System.Windows.Forms.Label
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanel0.SuspendLayout()
        Me.uiPanel0Container.SuspendLayout()
        CType(Me.gPagamento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gPagamento.SuspendLayout()
        CType(Me.gDatiScontrino, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gDatiScontrino.SuspendLayout()
        Me.SuspendLayout()
        'TotaleVersatoLabel
        TotaleVersatoLabel.BackColor = System.Drawing.Color.Transparent
        TotaleVersatoLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TotaleVersatoLabel.Location = New System.Drawing.Point(11, 76)
        TotaleVersatoLabel.Name = "TotaleVersatoLabel"
        TotaleVersatoLabel.Size = New System.Drawing.Size(106, 13)
        TotaleVersatoLabel.TabIndex = 45
        TotaleVersatoLabel.Text = "Importo Versato:"
        TotaleVersatoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label1
        Label1.BackColor = System.Drawing.Color.Transparent
        Label1.Location = New System.Drawing.Point(8, 111)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(99, 13)
        Label1.TabIndex = 57
        Label1.Text = "Importo Scontrino:"
        Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label3
        Label3.BackColor = System.Drawing.Color.Transparent
        Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label3.Location = New System.Drawing.Point(15, 30)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(72, 43)
        Label3.TabIndex = 65
        Label3.Text = "Importo Totale:"
        Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label4
        Label4.BackColor = System.Drawing.Color.Transparent
        Label4.Location = New System.Drawing.Point(287, 111)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(99, 13)
        Label4.TabIndex = 67
        Label4.Text = "Deduzione:"
        Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label2
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(11, 111)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(106, 13)
        Me.Label2.TabIndex = 62
        Me.Label2.Text = "Resto:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'edVersato
        Me.edVersato.BackColor = System.Drawing.Color.Yellow
        Me.edVersato.EditMode = Janus.Windows.GridEX.NumericEditMode.Currency
        Me.edVersato.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edVersato.FormatString = "0.00"
        Me.edVersato.Location = New System.Drawing.Point(123, 57)
        Me.edVersato.Name = "edVersato"
        Me.edVersato.Size = New System.Drawing.Size(142, 35)
        Me.edVersato.TabIndex = 0
        Me.edVersato.Text = "0,00"
        Me.edVersato.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        'btnAnnulla
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = Global.DorvoRio.My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(455, 388)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 23)
        Me.btnAnnulla.TabIndex = 2
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        'UiPanelManager1
        Me.UiPanelManager1.ContainerControl = Me
        Me.UiPanelManager1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        'uiPanel0
        Me.uiPanel0.Id = New System.Guid("85bb65a3-d386-4508-9033-857c51395202")
        Me.UiPanelManager1.Panels.Add(Me.uiPanel0)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("85bb65a3-d386-4508-9033-857c51395202"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(579, 421), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("85bb65a3-d386-4508-9033-857c51395202"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        Me.uiPanel0.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[True]
        Me.uiPanel0.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.TransparentColor
        Me.uiPanel0.InnerContainer = Me.uiPanel0Container
        Me.uiPanel0.Location = New System.Drawing.Point(3, 3)
        Me.uiPanel0.Name = "uiPanel0"
        Me.uiPanel0.Size = New System.Drawing.Size(579, 421)
        Me.uiPanel0.TabIndex = 4
        Me.uiPanel0.Text = "Panel 0"
        'uiPanel0Container
        Me.uiPanel0Container.Controls.Add(Me.btnAnnulla)
        Me.uiPanel0Container.Controls.Add(Me.gPagamento)
        Me.uiPanel0Container.Controls.Add(Me.gDatiScontrino)
        Me.uiPanel0Container.Location = New System.Drawing.Point(1, 1)
        Me.uiPanel0Container.Name = "uiPanel0Container"
        Me.uiPanel0Container.Size = New System.Drawing.Size(577, 419)
        Me.uiPanel0Container.TabIndex = 0
        'gPagamento
        Me.gPagamento.BackColor = System.Drawing.Color.Transparent
        Me.gPagamento.Controls.Add(TotaleVersatoLabel)
        Me.gPagamento.Controls.Add(Me.edVersato)
        Me.gPagamento.Controls.Add(Me.btnPagamentoConCarta)
        Me.gPagamento.Controls.Add(Me.btnPagamentoInContanti)
        Me.gPagamento.Controls.Add(Me.btnPagamentoConPos)
        Me.gPagamento.Controls.Add(Me.edResto)
        Me.gPagamento.Controls.Add(Me.Label2)
        Me.gPagamento.Location = New System.Drawing.Point(25, 171)
        Me.gPagamento.Name = "gPagamento"
        Me.gPagamento.Size = New System.Drawing.Size(529, 211)
        Me.gPagamento.TabIndex = 1
        Me.gPagamento.Text = "Dati Pagamento"
        'btnPagamentoConCarta
        Me.btnPagamentoConCarta.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPagamentoConCarta.Location = New System.Drawing.Point(311, 140)
        Me.btnPagamentoConCarta.Name = "btnPagamentoConCarta"
        Me.btnPagamentoConCarta.Size = New System.Drawing.Size(189, 47)
        Me.btnPagamentoConCarta.TabIndex = 4
        Me.btnPagamentoConCarta.Text = " CARTA - F3"
        'btnPagamentoInContanti
        Me.btnPagamentoInContanti.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPagamentoInContanti.Location = New System.Drawing.Point(311, 26)
        Me.btnPagamentoInContanti.Name = "btnPagamentoInContanti"
        Me.btnPagamentoInContanti.Size = New System.Drawing.Size(189, 44)
        Me.btnPagamentoInContanti.TabIndex = 2
        Me.btnPagamentoInContanti.Text = " CONTANTI - F1"
        'btnPagamentoConPos
        Me.btnPagamentoConPos.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPagamentoConPos.Location = New System.Drawing.Point(311, 83)
        Me.btnPagamentoConPos.Name = "btnPagamentoConPos"
        Me.btnPagamentoConPos.Size = New System.Drawing.Size(189, 44)
        Me.btnPagamentoConPos.TabIndex = 3
        Me.btnPagamentoConPos.Text = " POS - F2"
        'edResto
        Me.edResto.EditMode = Janus.Windows.GridEX.NumericEditMode.Currency
        Me.edResto.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edResto.FormatString = "0.00"
        Me.edResto.Location = New System.Drawing.Point(123, 104)
        Me.edResto.Name = "edResto"
        Me.edResto.Size = New System.Drawing.Size(142, 29)
        Me.edResto.TabIndex = 61
        Me.edResto.TabStop = False
        Me.edResto.Text = "0,00"
        Me.edResto.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        'gDatiScontrino
        Me.gDatiScontrino.BackColor = System.Drawing.Color.Transparent
        Me.gDatiScontrino.Controls.Add(Me.edTotale)
        Me.gDatiScontrino.Controls.Add(Label1)
        Me.gDatiScontrino.Controls.Add(Me.edTotaleScontato)
        Me.gDatiScontrino.Controls.Add(Me.edDeduzione)
        Me.gDatiScontrino.Controls.Add(Label3)
        Me.gDatiScontrino.Controls.Add(Label4)
        Me.gDatiScontrino.Location = New System.Drawing.Point(25, 8)
        Me.gDatiScontrino.Name = "gDatiScontrino"
        Me.gDatiScontrino.Size = New System.Drawing.Size(529, 157)
        Me.gDatiScontrino.TabIndex = 0
        Me.gDatiScontrino.Text = "Dati Importo Scontrino"
        'edTotale
        Me.edTotale.EditMode = Janus.Windows.GridEX.NumericEditMode.Currency
        Me.edTotale.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edTotale.FormatString = "0.00"
        Me.edTotale.Location = New System.Drawing.Point(113, 104)
        Me.edTotale.Name = "edTotale"
        Me.edTotale.ReadOnly = True
        Me.edTotale.Size = New System.Drawing.Size(134, 29)
        Me.edTotale.TabIndex = 58
        Me.edTotale.TabStop = False
        Me.edTotale.Text = "0,00"
        Me.edTotale.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        'edTotaleScontato
        Me.edTotaleScontato.EditMode = Janus.Windows.GridEX.NumericEditMode.Currency
        Me.edTotaleScontato.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edTotaleScontato.FormatString = "0.00"
        Me.edTotaleScontato.Location = New System.Drawing.Point(113, 24)
        Me.edTotaleScontato.Name = "edTotaleScontato"
        Me.edTotaleScontato.ReadOnly = True
        Me.edTotaleScontato.Size = New System.Drawing.Size(387, 53)
        Me.edTotaleScontato.TabIndex = 66
        Me.edTotaleScontato.TabStop = False
        Me.edTotaleScontato.Text = "0,00"
        Me.edTotaleScontato.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        'edDeduzione
        Me.edDeduzione.BackColor = System.Drawing.Color.Yellow
        Me.edDeduzione.EditMode = Janus.Windows.GridEX.NumericEditMode.Currency
        Me.edDeduzione.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edDeduzione.FormatString = "0.00"
        Me.edDeduzione.Location = New System.Drawing.Point(366, 104)
        Me.edDeduzione.Name = "edDeduzione"
        Me.edDeduzione.Size = New System.Drawing.Size(134, 29)
        Me.edDeduzione.TabIndex = 0
        Me.edDeduzione.TabStop = False
        Me.edDeduzione.Text = "0,00"
        Me.edDeduzione.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        'frmConfermaSC
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(585, 427)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiPanel0)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfermaSC"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "IMMISSIONE DATI PAGAMENTO SCONTRINO"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanel0.ResumeLayout(False)
        Me.uiPanel0Container.ResumeLayout(False)
        CType(Me.gPagamento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gPagamento.ResumeLayout(False)
        Me.gPagamento.PerformLayout()
        CType(Me.gDatiScontrino, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gDatiScontrino.ResumeLayout(False)
        Me.gDatiScontrino.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents edVersato As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiPanel0 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel0Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents edTotale As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edResto As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents btnPagamentoConCarta As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnPagamentoConPos As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnPagamentoInContanti As Janus.Windows.EditControls.UIButton
    Friend WithEvents edDeduzione As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edTotaleScontato As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents gDatiScontrino As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents gPagamento As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
