<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFiltriAnomalieArticoli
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

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiPanel0 = New Janus.Windows.UI.Dock.UIPanelGroup
        Me.uiPanel1 = New Janus.Windows.UI.Dock.UIPanel
        Me.uiPanel1Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.chkReparto = New Janus.Windows.EditControls.UICheckBox
        Me.chkStagione = New Janus.Windows.EditControls.UICheckBox
        Me.chkAnno = New Janus.Windows.EditControls.UICheckBox
        Me.chkPrezzo = New Janus.Windows.EditControls.UICheckBox
        Me.chkCosto = New Janus.Windows.EditControls.UICheckBox
        Me.chkFascia = New Janus.Windows.EditControls.UICheckBox
        Me.chkSesso = New Janus.Windows.EditControls.UICheckBox
        Me.chkGruppo = New Janus.Windows.EditControls.UICheckBox
        Me.chkFamiglia = New Janus.Windows.EditControls.UICheckBox
        Me.chkMarchio = New Janus.Windows.EditControls.UICheckBox
        Me.uiPanel2 = New Janus.Windows.UI.Dock.UIPanel
        Me.uiPanel2Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton
        Me.btnConferma = New Janus.Windows.EditControls.UIButton
        Me.chkBloccati = New Janus.Windows.EditControls.UICheckBox
        Me.chkDisabilitati = New Janus.Windows.EditControls.UICheckBox
        Me.chkPrezzoClientBloccato = New Janus.Windows.EditControls.UICheckBox
        Me.chkPrezzoBloccato = New Janus.Windows.EditControls.UICheckBox
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanel0.SuspendLayout()
        CType(Me.uiPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanel1.SuspendLayout()
        Me.uiPanel1Container.SuspendLayout()
        CType(Me.uiPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanel2.SuspendLayout()
        Me.uiPanel2Container.SuspendLayout()
        Me.SuspendLayout()
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        '
        'uiPanel0
        '
        Me.uiPanel0.Id = New System.Guid("44eeb8ae-f48a-434b-9900-32f6bccf4dd5")
        Me.uiPanel0.StaticGroup = True
        '
        'uiPanel1
        '
        Me.uiPanel1.Id = New System.Guid("7b48ca71-db33-47a9-8b6f-616897fa1993")
        Me.uiPanel0.Panels.Add(Me.uiPanel1)
        '
        'uiPanel2
        '
        Me.uiPanel2.Id = New System.Guid("4ddc9b40-64b6-4bb6-a2cb-16e08ce7cece")
        Me.uiPanel0.Panels.Add(Me.uiPanel2)
        Me.UiPanelManager1.Panels.Add(Me.uiPanel0)
        '
        'Design Time Panel Info:
        '
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("44eeb8ae-f48a-434b-9900-32f6bccf4dd5"), Janus.Windows.UI.Dock.PanelGroupStyle.Standard, Janus.Windows.UI.Dock.PanelDockStyle.Fill, True, New System.Drawing.Size(453, 398), True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("7b48ca71-db33-47a9-8b6f-616897fa1993"), New System.Guid("44eeb8ae-f48a-434b-9900-32f6bccf4dd5"), 297, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("4ddc9b40-64b6-4bb6-a2cb-16e08ce7cece"), New System.Guid("44eeb8ae-f48a-434b-9900-32f6bccf4dd5"), 43, True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("44eeb8ae-f48a-434b-9900-32f6bccf4dd5"), Janus.Windows.UI.Dock.PanelGroupStyle.Standard, True, New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("7b48ca71-db33-47a9-8b6f-616897fa1993"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("4ddc9b40-64b6-4bb6-a2cb-16e08ce7cece"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiPanel0
        '
        Me.uiPanel0.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanel0.Location = New System.Drawing.Point(3, 3)
        Me.uiPanel0.Name = "uiPanel0"
        Me.uiPanel0.Size = New System.Drawing.Size(453, 398)
        Me.uiPanel0.TabIndex = 4
        Me.uiPanel0.Text = "Panel 0"
        '
        'uiPanel1
        '
        Me.uiPanel1.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanel1.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormatStyle
        Me.uiPanel1.InnerContainer = Me.uiPanel1Container
        Me.uiPanel1.Location = New System.Drawing.Point(0, 0)
        Me.uiPanel1.Name = "uiPanel1"
        Me.uiPanel1.Size = New System.Drawing.Size(453, 345)
        Me.uiPanel1.TabIndex = 4
        Me.uiPanel1.Text = "Panel 1"
        '
        'uiPanel1Container
        '
        Me.uiPanel1Container.Controls.Add(Me.chkPrezzoClientBloccato)
        Me.uiPanel1Container.Controls.Add(Me.chkPrezzoBloccato)
        Me.uiPanel1Container.Controls.Add(Me.chkDisabilitati)
        Me.uiPanel1Container.Controls.Add(Me.chkBloccati)
        Me.uiPanel1Container.Controls.Add(Me.chkReparto)
        Me.uiPanel1Container.Controls.Add(Me.chkStagione)
        Me.uiPanel1Container.Controls.Add(Me.chkAnno)
        Me.uiPanel1Container.Controls.Add(Me.chkPrezzo)
        Me.uiPanel1Container.Controls.Add(Me.chkCosto)
        Me.uiPanel1Container.Controls.Add(Me.chkFascia)
        Me.uiPanel1Container.Controls.Add(Me.chkSesso)
        Me.uiPanel1Container.Controls.Add(Me.chkGruppo)
        Me.uiPanel1Container.Controls.Add(Me.chkFamiglia)
        Me.uiPanel1Container.Controls.Add(Me.chkMarchio)
        Me.uiPanel1Container.Location = New System.Drawing.Point(1, 1)
        Me.uiPanel1Container.Name = "uiPanel1Container"
        Me.uiPanel1Container.Size = New System.Drawing.Size(451, 343)
        Me.uiPanel1Container.TabIndex = 0
        '
        'chkReparto
        '
        Me.chkReparto.BackColor = System.Drawing.Color.Transparent
        Me.chkReparto.Checked = True
        Me.chkReparto.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkReparto.Location = New System.Drawing.Point(26, 58)
        Me.chkReparto.Name = "chkReparto"
        Me.chkReparto.Size = New System.Drawing.Size(152, 23)
        Me.chkReparto.TabIndex = 1
        Me.chkReparto.Text = "REPARTO non definito"
        '
        'chkStagione
        '
        Me.chkStagione.BackColor = System.Drawing.Color.Transparent
        Me.chkStagione.Checked = True
        Me.chkStagione.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkStagione.Location = New System.Drawing.Point(26, 304)
        Me.chkStagione.Name = "chkStagione"
        Me.chkStagione.Size = New System.Drawing.Size(152, 23)
        Me.chkStagione.TabIndex = 7
        Me.chkStagione.Text = "STAGIONE non definita"
        '
        'chkAnno
        '
        Me.chkAnno.BackColor = System.Drawing.Color.Transparent
        Me.chkAnno.Checked = True
        Me.chkAnno.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAnno.Location = New System.Drawing.Point(26, 263)
        Me.chkAnno.Name = "chkAnno"
        Me.chkAnno.Size = New System.Drawing.Size(152, 23)
        Me.chkAnno.TabIndex = 6
        Me.chkAnno.Text = "ANNO non definito"
        '
        'chkPrezzo
        '
        Me.chkPrezzo.BackColor = System.Drawing.Color.Transparent
        Me.chkPrezzo.Location = New System.Drawing.Point(264, 58)
        Me.chkPrezzo.Name = "chkPrezzo"
        Me.chkPrezzo.Size = New System.Drawing.Size(152, 23)
        Me.chkPrezzo.TabIndex = 9
        Me.chkPrezzo.Text = "PREZZO = 0.00"
        '
        'chkCosto
        '
        Me.chkCosto.BackColor = System.Drawing.Color.Transparent
        Me.chkCosto.Location = New System.Drawing.Point(264, 17)
        Me.chkCosto.Name = "chkCosto"
        Me.chkCosto.Size = New System.Drawing.Size(152, 23)
        Me.chkCosto.TabIndex = 8
        Me.chkCosto.Text = "COSTO = 0.00"
        '
        'chkFascia
        '
        Me.chkFascia.BackColor = System.Drawing.Color.Transparent
        Me.chkFascia.Checked = True
        Me.chkFascia.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFascia.Location = New System.Drawing.Point(26, 222)
        Me.chkFascia.Name = "chkFascia"
        Me.chkFascia.Size = New System.Drawing.Size(152, 23)
        Me.chkFascia.TabIndex = 5
        Me.chkFascia.Text = "FASCIA ETA' non definita"
        '
        'chkSesso
        '
        Me.chkSesso.BackColor = System.Drawing.Color.Transparent
        Me.chkSesso.Checked = True
        Me.chkSesso.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSesso.Location = New System.Drawing.Point(26, 181)
        Me.chkSesso.Name = "chkSesso"
        Me.chkSesso.Size = New System.Drawing.Size(152, 23)
        Me.chkSesso.TabIndex = 4
        Me.chkSesso.Text = "SESSO non definito"
        '
        'chkGruppo
        '
        Me.chkGruppo.BackColor = System.Drawing.Color.Transparent
        Me.chkGruppo.Checked = True
        Me.chkGruppo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkGruppo.Location = New System.Drawing.Point(26, 140)
        Me.chkGruppo.Name = "chkGruppo"
        Me.chkGruppo.Size = New System.Drawing.Size(152, 23)
        Me.chkGruppo.TabIndex = 3
        Me.chkGruppo.Text = "GRUPPO non definito"
        '
        'chkFamiglia
        '
        Me.chkFamiglia.BackColor = System.Drawing.Color.Transparent
        Me.chkFamiglia.Checked = True
        Me.chkFamiglia.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFamiglia.Location = New System.Drawing.Point(26, 99)
        Me.chkFamiglia.Name = "chkFamiglia"
        Me.chkFamiglia.Size = New System.Drawing.Size(152, 23)
        Me.chkFamiglia.TabIndex = 2
        Me.chkFamiglia.Text = "FAMIGLIA non definita"
        '
        'chkMarchio
        '
        Me.chkMarchio.BackColor = System.Drawing.Color.Transparent
        Me.chkMarchio.Checked = True
        Me.chkMarchio.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMarchio.Location = New System.Drawing.Point(26, 17)
        Me.chkMarchio.Name = "chkMarchio"
        Me.chkMarchio.Size = New System.Drawing.Size(152, 23)
        Me.chkMarchio.TabIndex = 0
        Me.chkMarchio.Text = "MARCHIO non definito"
        '
        'uiPanel2
        '
        Me.uiPanel2.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanel2.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormatStyle
        Me.uiPanel2.InnerContainer = Me.uiPanel2Container
        Me.uiPanel2.Location = New System.Drawing.Point(0, 349)
        Me.uiPanel2.Name = "uiPanel2"
        Me.uiPanel2.Size = New System.Drawing.Size(453, 49)
        Me.uiPanel2.TabIndex = 4
        Me.uiPanel2.Text = "Panel 2"
        '
        'uiPanel2Container
        '
        Me.uiPanel2Container.Controls.Add(Me.btnAnnulla)
        Me.uiPanel2Container.Controls.Add(Me.btnConferma)
        Me.uiPanel2Container.Location = New System.Drawing.Point(1, 1)
        Me.uiPanel2Container.Name = "uiPanel2Container"
        Me.uiPanel2Container.Size = New System.Drawing.Size(451, 47)
        Me.uiPanel2Container.TabIndex = 0
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(339, 16)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 23)
        Me.btnAnnulla.TabIndex = 38
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnConferma
        '
        Me.btnConferma.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnConferma.Image = My.Resources.Resources.button_ok_32
        Me.btnConferma.Location = New System.Drawing.Point(238, 16)
        Me.btnConferma.Name = "btnConferma"
        Me.btnConferma.Size = New System.Drawing.Size(95, 23)
        Me.btnConferma.TabIndex = 37
        Me.btnConferma.Text = "OK"
        Me.btnConferma.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkBloccati
        '
        Me.chkBloccati.BackColor = System.Drawing.Color.Transparent
        Me.chkBloccati.Location = New System.Drawing.Point(264, 140)
        Me.chkBloccati.Name = "chkBloccati"
        Me.chkBloccati.Size = New System.Drawing.Size(152, 23)
        Me.chkBloccati.TabIndex = 10
        Me.chkBloccati.Text = "Art. BLOCCATI"
        '
        'chkDisabilitati
        '
        Me.chkDisabilitati.BackColor = System.Drawing.Color.Transparent
        Me.chkDisabilitati.Location = New System.Drawing.Point(264, 181)
        Me.chkDisabilitati.Name = "chkDisabilitati"
        Me.chkDisabilitati.Size = New System.Drawing.Size(152, 23)
        Me.chkDisabilitati.TabIndex = 11
        Me.chkDisabilitati.Text = "Art. DISABILITATI"
        '
        'chkPrezzoClientBloccato
        '
        Me.chkPrezzoClientBloccato.BackColor = System.Drawing.Color.Transparent
        Me.chkPrezzoClientBloccato.Location = New System.Drawing.Point(264, 304)
        Me.chkPrezzoClientBloccato.Name = "chkPrezzoClientBloccato"
        Me.chkPrezzoClientBloccato.Size = New System.Drawing.Size(164, 23)
        Me.chkPrezzoClientBloccato.TabIndex = 13
        Me.chkPrezzoClientBloccato.Text = "PREZZO CLIENT BLOCCATO"
        '
        'chkPrezzoBloccato
        '
        Me.chkPrezzoBloccato.BackColor = System.Drawing.Color.Transparent
        Me.chkPrezzoBloccato.Location = New System.Drawing.Point(264, 263)
        Me.chkPrezzoBloccato.Name = "chkPrezzoBloccato"
        Me.chkPrezzoBloccato.Size = New System.Drawing.Size(152, 23)
        Me.chkPrezzoBloccato.TabIndex = 12
        Me.chkPrezzoBloccato.Text = " PREZZO BLOCCATO"
        '
        'frmAnomalieArticoli
        '
        Me.AcceptButton = Me.btnConferma
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(459, 404)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiPanel0)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAnomalieArticoli"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Seleziona valori da controllare"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanel0.ResumeLayout(False)
        CType(Me.uiPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanel1.ResumeLayout(False)
        Me.uiPanel1Container.ResumeLayout(False)
        CType(Me.uiPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanel2.ResumeLayout(False)
        Me.uiPanel2Container.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiPanel0 As Janus.Windows.UI.Dock.UIPanelGroup
    Friend WithEvents uiPanel1 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel1Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uiPanel2 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel2Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents chkGruppo As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkFamiglia As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkMarchio As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnConferma As Janus.Windows.EditControls.UIButton
    Friend WithEvents chkPrezzo As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkCosto As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkFascia As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkSesso As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkStagione As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkAnno As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkReparto As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkPrezzoClientBloccato As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkPrezzoBloccato As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkDisabilitati As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkBloccati As Janus.Windows.EditControls.UICheckBox
End Class
