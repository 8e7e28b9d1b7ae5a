<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStampaArticoliScontrini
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
        Me.lblDaData = New System.Windows.Forms.Label()
        Me.dtaDaData = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.lblAData = New System.Windows.Forms.Label()
        Me.dtaAData = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.optArticolo = New Janus.Windows.EditControls.UIRadioButton()
        Me.optReparto = New Janus.Windows.EditControls.UIRadioButton()
        Me.optFascia = New Janus.Windows.EditControls.UIRadioButton()
        Me.optFasciaReparto = New Janus.Windows.EditControls.UIRadioButton()
        Me.lblScortaMinima = New System.Windows.Forms.Label()
        Me.edScortaMinima = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.lblOrdina = New System.Windows.Forms.Label()
        Me.cmbOrdinamento = New Janus.Windows.EditControls.UIComboBox()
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
        Me.grpOpzioni.Controls.Add(Me.lblDaData)
        Me.grpOpzioni.Controls.Add(Me.dtaDaData)
        Me.grpOpzioni.Controls.Add(Me.lblAData)
        Me.grpOpzioni.Controls.Add(Me.dtaAData)
        Me.grpOpzioni.Controls.Add(Me.optArticolo)
        Me.grpOpzioni.Controls.Add(Me.optReparto)
        Me.grpOpzioni.Controls.Add(Me.optFascia)
        Me.grpOpzioni.Controls.Add(Me.optFasciaReparto)
        Me.grpOpzioni.Controls.Add(Me.lblScortaMinima)
        Me.grpOpzioni.Controls.Add(Me.edScortaMinima)
        Me.grpOpzioni.Controls.Add(Me.lblOrdina)
        Me.grpOpzioni.Controls.Add(Me.cmbOrdinamento)
        Me.grpOpzioni.BackColor = System.Drawing.Color.Transparent
        Me.grpOpzioni.Text = "Opzioni di stampa"
        Me.grpOpzioni.Location = New System.Drawing.Point(8, 8)
        Me.grpOpzioni.Name = "grpOpzioni"
        Me.grpOpzioni.Size = New System.Drawing.Size(616, 128)
        Me.grpOpzioni.TabIndex = 0
        '
        'lblDaData
        '
        Me.lblDaData.Text = "Dalla data"
        Me.lblDaData.Location = New System.Drawing.Point(12, 24)
        Me.lblDaData.Name = "lblDaData"
        Me.lblDaData.Size = New System.Drawing.Size(95, 13)
        Me.lblDaData.TabIndex = 1
        '
        'dtaDaData
        '
        Me.dtaDaData.ShowCheckBox = True
        Me.dtaDaData.TodayButtonText = "Oggi"
        Me.dtaDaData.Location = New System.Drawing.Point(110, 20)
        Me.dtaDaData.Name = "dtaDaData"
        Me.dtaDaData.Size = New System.Drawing.Size(120, 20)
        Me.dtaDaData.TabIndex = 2
        '
        'lblAData
        '
        Me.lblAData.Text = "Alla data"
        Me.lblAData.Location = New System.Drawing.Point(316, 24)
        Me.lblAData.Name = "lblAData"
        Me.lblAData.Size = New System.Drawing.Size(95, 13)
        Me.lblAData.TabIndex = 3
        '
        'dtaAData
        '
        Me.dtaAData.ShowCheckBox = True
        Me.dtaAData.TodayButtonText = "Oggi"
        Me.dtaAData.Location = New System.Drawing.Point(414, 20)
        Me.dtaAData.Name = "dtaAData"
        Me.dtaAData.Size = New System.Drawing.Size(120, 20)
        Me.dtaAData.TabIndex = 4
        '
        'optArticolo
        '
        Me.optArticolo.Checked = True
        Me.optArticolo.Text = "Per articolo"
        Me.optArticolo.Location = New System.Drawing.Point(12, 46)
        Me.optArticolo.Name = "optArticolo"
        Me.optArticolo.Size = New System.Drawing.Size(90, 20)
        Me.optArticolo.TabIndex = 5
        '
        'optReparto
        '
        Me.optReparto.Text = "Per reparto"
        Me.optReparto.Location = New System.Drawing.Point(110, 46)
        Me.optReparto.Name = "optReparto"
        Me.optReparto.Size = New System.Drawing.Size(90, 20)
        Me.optReparto.TabIndex = 6
        '
        'optFascia
        '
        Me.optFascia.Text = "Per fascia"
        Me.optFascia.Location = New System.Drawing.Point(210, 46)
        Me.optFascia.Name = "optFascia"
        Me.optFascia.Size = New System.Drawing.Size(90, 20)
        Me.optFascia.TabIndex = 7
        '
        'optFasciaReparto
        '
        Me.optFasciaReparto.Text = "Per fascia e reparto"
        Me.optFasciaReparto.Location = New System.Drawing.Point(316, 46)
        Me.optFasciaReparto.Name = "optFasciaReparto"
        Me.optFasciaReparto.Size = New System.Drawing.Size(150, 20)
        Me.optFasciaReparto.TabIndex = 8
        '
        'lblScortaMinima
        '
        Me.lblScortaMinima.Text = "Scorta minima"
        Me.lblScortaMinima.Location = New System.Drawing.Point(12, 76)
        Me.lblScortaMinima.Name = "lblScortaMinima"
        Me.lblScortaMinima.Size = New System.Drawing.Size(95, 13)
        Me.lblScortaMinima.TabIndex = 9
        '
        'edScortaMinima
        '
        Me.edScortaMinima.DecimalDigits = 0
        Me.edScortaMinima.Text = "0"
        Me.edScortaMinima.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edScortaMinima.Location = New System.Drawing.Point(110, 72)
        Me.edScortaMinima.Name = "edScortaMinima"
        Me.edScortaMinima.Size = New System.Drawing.Size(60, 20)
        Me.edScortaMinima.TabIndex = 10
        '
        'lblOrdina
        '
        Me.lblOrdina.Text = "Ordina per"
        Me.lblOrdina.Location = New System.Drawing.Point(316, 76)
        Me.lblOrdina.Name = "lblOrdina"
        Me.lblOrdina.Size = New System.Drawing.Size(95, 13)
        Me.lblOrdina.TabIndex = 11
        '
        'cmbOrdinamento
        '
        Me.cmbOrdinamento.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbOrdinamento.Location = New System.Drawing.Point(414, 72)
        Me.cmbOrdinamento.Name = "cmbOrdinamento"
        Me.cmbOrdinamento.Size = New System.Drawing.Size(180, 20)
        Me.cmbOrdinamento.TabIndex = 12
        '
        'grdNegozi
        '
        Me.grdNegozi.ColumnAutoResize = True
        Me.grdNegozi.GroupByBoxVisible = False
        Me.grdNegozi.Location = New System.Drawing.Point(8, 144)
        Me.grdNegozi.Name = "grdNegozi"
        Me.grdNegozi.Size = New System.Drawing.Size(616, 282)
        Me.grdNegozi.TabIndex = 13
        '
        'btnFiltri
        '
        Me.btnFiltri.Image = My.Resources.Resources.search_24
        Me.btnFiltri.Text = "Apri filtri"
        Me.btnFiltri.Location = New System.Drawing.Point(8, 436)
        Me.btnFiltri.Name = "btnFiltri"
        Me.btnFiltri.Size = New System.Drawing.Size(75, 24)
        Me.btnFiltri.TabIndex = 14
        '
        'chkIncludiFiltri
        '
        Me.chkIncludiFiltri.Text = "Usa i filtri di stampa"
        Me.chkIncludiFiltri.Location = New System.Drawing.Point(90, 438)
        Me.chkIncludiFiltri.Name = "chkIncludiFiltri"
        Me.chkIncludiFiltri.Size = New System.Drawing.Size(130, 20)
        Me.chkIncludiFiltri.TabIndex = 15
        '
        'btnOK
        '
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Text = "OK"
        Me.btnOK.Location = New System.Drawing.Point(420, 436)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 24)
        Me.btnOK.TabIndex = 16
        '
        'btnAnnulla
        '
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.Location = New System.Drawing.Point(525, 436)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 24)
        Me.btnAnnulla.TabIndex = 17
        '
        'frmStampaArticoliScontrini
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
        Me.Name = "frmStampaArticoliScontrini"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Stampa Articoli Venduti"
        CType(Me.grpOpzioni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpOpzioni.ResumeLayout(False)
        Me.grpOpzioni.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpOpzioni As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents lblDaData As System.Windows.Forms.Label
    Friend WithEvents dtaDaData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents lblAData As System.Windows.Forms.Label
    Friend WithEvents dtaAData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents optArticolo As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optReparto As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optFascia As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optFasciaReparto As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents lblScortaMinima As System.Windows.Forms.Label
    Friend WithEvents edScortaMinima As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents lblOrdina As System.Windows.Forms.Label
    Friend WithEvents cmbOrdinamento As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents grdNegozi As Janus.Windows.GridEX.GridEX
    Friend WithEvents btnFiltri As Janus.Windows.EditControls.UIButton
    Friend WithEvents chkIncludiFiltri As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
End Class
