<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStampaStatisticaGruppiTaglie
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
        Me.grpOpzioni = New Janus.Windows.EditControls.UIGroupBox()
        Me.optStampaCompleta = New Janus.Windows.EditControls.UIRadioButton()
        Me.optStampaStagione = New Janus.Windows.EditControls.UIRadioButton()
        Me.cmbStagione = New Janus.Windows.EditControls.UIComboBox()
        Me.lblDaData = New System.Windows.Forms.Label()
        Me.dtaDaData = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.lblAData = New System.Windows.Forms.Label()
        Me.dtaAData = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.lblGruppoTaglie = New System.Windows.Forms.Label()
        Me.cmbGruppoTaglie = New Janus.Windows.EditControls.UIComboBox()
        Me.lblDettaglio = New System.Windows.Forms.Label()
        Me.cmbDettaglioFinoA = New Janus.Windows.EditControls.UIComboBox()
        Me.grdNegozi = New Janus.Windows.GridEX.GridEX()
        Me.btnFiltri = New Janus.Windows.EditControls.UIButton()
        Me.chkIncludiFiltri = New Janus.Windows.EditControls.UICheckBox()
        Me.btnOK = New Janus.Windows.EditControls.UIButton()
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton()
        CType(Me.grpOpzioni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpOpzioni.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpOpzioni
        '
        Me.grpOpzioni.Controls.Add(Me.optStampaCompleta)
        Me.grpOpzioni.Controls.Add(Me.optStampaStagione)
        Me.grpOpzioni.Controls.Add(Me.cmbStagione)
        Me.grpOpzioni.Controls.Add(Me.lblDaData)
        Me.grpOpzioni.Controls.Add(Me.dtaDaData)
        Me.grpOpzioni.Controls.Add(Me.lblAData)
        Me.grpOpzioni.Controls.Add(Me.dtaAData)
        Me.grpOpzioni.Controls.Add(Me.lblGruppoTaglie)
        Me.grpOpzioni.Controls.Add(Me.cmbGruppoTaglie)
        Me.grpOpzioni.Controls.Add(Me.lblDettaglio)
        Me.grpOpzioni.Controls.Add(Me.cmbDettaglioFinoA)
        Me.grpOpzioni.BackColor = System.Drawing.Color.Transparent
        Me.grpOpzioni.Text = "Opzioni di stampa"
        Me.grpOpzioni.Location = New System.Drawing.Point(8, 8)
        Me.grpOpzioni.Name = "grpOpzioni"
        Me.grpOpzioni.Size = New System.Drawing.Size(616, 102)
        Me.grpOpzioni.TabIndex = 0
        '
        'optStampaCompleta
        '
        Me.optStampaCompleta.Checked = True
        Me.optStampaCompleta.Text = "Alla data"
        Me.optStampaCompleta.Location = New System.Drawing.Point(12, 20)
        Me.optStampaCompleta.Name = "optStampaCompleta"
        Me.optStampaCompleta.Size = New System.Drawing.Size(90, 20)
        Me.optStampaCompleta.TabIndex = 1
        '
        'optStampaStagione
        '
        Me.optStampaStagione.Text = "Per stagione"
        Me.optStampaStagione.Location = New System.Drawing.Point(110, 20)
        Me.optStampaStagione.Name = "optStampaStagione"
        Me.optStampaStagione.Size = New System.Drawing.Size(100, 20)
        Me.optStampaStagione.TabIndex = 2
        '
        'cmbStagione
        '
        Me.cmbStagione.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbStagione.Enabled = False
        Me.cmbStagione.Location = New System.Drawing.Point(414, 20)
        Me.cmbStagione.Name = "cmbStagione"
        Me.cmbStagione.Size = New System.Drawing.Size(100, 20)
        Me.cmbStagione.TabIndex = 3
        '
        'lblDaData
        '
        Me.lblDaData.Text = "Dalla data"
        Me.lblDaData.Location = New System.Drawing.Point(12, 50)
        Me.lblDaData.Name = "lblDaData"
        Me.lblDaData.Size = New System.Drawing.Size(95, 13)
        Me.lblDaData.TabIndex = 4
        '
        'dtaDaData
        '
        Me.dtaDaData.ShowCheckBox = False
        Me.dtaDaData.TodayButtonText = "Oggi"
        Me.dtaDaData.Location = New System.Drawing.Point(110, 46)
        Me.dtaDaData.Name = "dtaDaData"
        Me.dtaDaData.Size = New System.Drawing.Size(120, 20)
        Me.dtaDaData.TabIndex = 5
        '
        'lblAData
        '
        Me.lblAData.Text = "Alla data"
        Me.lblAData.Location = New System.Drawing.Point(316, 50)
        Me.lblAData.Name = "lblAData"
        Me.lblAData.Size = New System.Drawing.Size(95, 13)
        Me.lblAData.TabIndex = 6
        '
        'dtaAData
        '
        Me.dtaAData.ShowCheckBox = False
        Me.dtaAData.TodayButtonText = "Oggi"
        Me.dtaAData.Location = New System.Drawing.Point(414, 46)
        Me.dtaAData.Name = "dtaAData"
        Me.dtaAData.Size = New System.Drawing.Size(120, 20)
        Me.dtaAData.TabIndex = 7
        '
        'lblGruppoTaglie
        '
        Me.lblGruppoTaglie.Text = "Gruppo taglie"
        Me.lblGruppoTaglie.Location = New System.Drawing.Point(12, 76)
        Me.lblGruppoTaglie.Name = "lblGruppoTaglie"
        Me.lblGruppoTaglie.Size = New System.Drawing.Size(95, 13)
        Me.lblGruppoTaglie.TabIndex = 8
        '
        'cmbGruppoTaglie
        '
        Me.cmbGruppoTaglie.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbGruppoTaglie.Location = New System.Drawing.Point(110, 72)
        Me.cmbGruppoTaglie.Name = "cmbGruppoTaglie"
        Me.cmbGruppoTaglie.Size = New System.Drawing.Size(180, 20)
        Me.cmbGruppoTaglie.TabIndex = 9
        '
        'lblDettaglio
        '
        Me.lblDettaglio.Text = "Dettaglio fino a"
        Me.lblDettaglio.Location = New System.Drawing.Point(316, 76)
        Me.lblDettaglio.Name = "lblDettaglio"
        Me.lblDettaglio.Size = New System.Drawing.Size(95, 13)
        Me.lblDettaglio.TabIndex = 10
        '
        'cmbDettaglioFinoA
        '
        Me.cmbDettaglioFinoA.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbDettaglioFinoA.Location = New System.Drawing.Point(414, 72)
        Me.cmbDettaglioFinoA.Name = "cmbDettaglioFinoA"
        Me.cmbDettaglioFinoA.Size = New System.Drawing.Size(180, 20)
        Me.cmbDettaglioFinoA.TabIndex = 11
        '
        'grdNegozi
        '
        Me.grdNegozi.ColumnAutoResize = True
        Me.grdNegozi.GroupByBoxVisible = False
        Me.grdNegozi.Location = New System.Drawing.Point(8, 118)
        Me.grdNegozi.Name = "grdNegozi"
        Me.grdNegozi.Size = New System.Drawing.Size(616, 308)
        Me.grdNegozi.TabIndex = 12
        '
        'btnFiltri
        '
        Me.btnFiltri.Image = My.Resources.Resources.search_24
        Me.btnFiltri.Text = "Apri filtri"
        Me.btnFiltri.Location = New System.Drawing.Point(8, 436)
        Me.btnFiltri.Name = "btnFiltri"
        Me.btnFiltri.Size = New System.Drawing.Size(75, 24)
        Me.btnFiltri.TabIndex = 13
        '
        'chkIncludiFiltri
        '
        Me.chkIncludiFiltri.Text = "Usa i filtri di stampa"
        Me.chkIncludiFiltri.Location = New System.Drawing.Point(90, 438)
        Me.chkIncludiFiltri.Name = "chkIncludiFiltri"
        Me.chkIncludiFiltri.Size = New System.Drawing.Size(130, 20)
        Me.chkIncludiFiltri.TabIndex = 14
        '
        'btnOK
        '
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Text = "OK"
        Me.btnOK.Location = New System.Drawing.Point(420, 436)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 24)
        Me.btnOK.TabIndex = 15
        '
        'btnAnnulla
        '
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.Location = New System.Drawing.Point(525, 436)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 24)
        Me.btnAnnulla.TabIndex = 16
        '
        'frmStampaStatisticaGruppiTaglie
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(632, 470)
        Me.ControlBox = False
        Me.Controls.Add(Me.grpOpzioni)
        Me.Controls.Add(Me.grdNegozi)
        Me.Controls.Add(Me.btnFiltri)
        Me.Controls.Add(Me.chkIncludiFiltri)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnAnnulla)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStampaStatisticaGruppiTaglie"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Stampa Caricato-Venduto per Taglie"
        CType(Me.grpOpzioni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpOpzioni.ResumeLayout(False)
        Me.grpOpzioni.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpOpzioni As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents optStampaCompleta As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optStampaStagione As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents cmbStagione As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents lblDaData As System.Windows.Forms.Label
    Friend WithEvents dtaDaData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents lblAData As System.Windows.Forms.Label
    Friend WithEvents dtaAData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents lblGruppoTaglie As System.Windows.Forms.Label
    Friend WithEvents cmbGruppoTaglie As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents lblDettaglio As System.Windows.Forms.Label
    Friend WithEvents cmbDettaglioFinoA As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents grdNegozi As Janus.Windows.GridEX.GridEX
    Friend WithEvents btnFiltri As Janus.Windows.EditControls.UIButton
    Friend WithEvents chkIncludiFiltri As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
End Class
