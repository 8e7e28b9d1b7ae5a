<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class viewPreferenzeSC
    Inherits DorvoRio.viewBase

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' With disposing False the call comes from finalization, where other managed objects must
        ' not be touched, so the container is released only on an explicit Dispose; components
        ' stays Nothing when no designer component needs a container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths and must stay last, so the base view releases its own
        ' resources after this form's components are gone.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents chkBeep As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents UiTabPage4 As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents Label264 As System.Windows.Forms.Label
    Friend WithEvents Label265 As System.Windows.Forms.Label
    ''' <summary>
    ''' Both server-web settings are free text as well, so any number read from them must be parsed
    ''' before use.
    ''' </summary>
    Friend WithEvents txtServerWebTimeoutAperturaSecondi As System.Windows.Forms.TextBox
    Friend WithEvents txtServerWebDimensioneMassimoperRisposta As System.Windows.Forms.TextBox
    Friend WithEvents chkUsaServerWebGiacenze As System.Windows.Forms.CheckBox
    Friend WithEvents chkRigheParieDispari As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtServerWebGiacenze As System.Windows.Forms.TextBox
    Friend WithEvents cmbDimensioneFont As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents uiGrpNascondi As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents chkNascondiApprosimazione As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkNascondiColore As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkNascondiTaglia As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkNascondiStagione As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkNascondiOperatore As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkNascondiPrezzoAn As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkNascondiIva As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkNascondiNote As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbStat1 As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbStat5 As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbStat4 As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbStat3 As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbStat2 As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents tabTestateScontrino As Janus.Windows.UI.Tab.UITabPage
    ''' <summary>
    ''' Free-text field like those on the other tabs; any length read from it arrives as a string.
    ''' </summary>
    Friend WithEvents txtLunghezzaStringaInizialeScontrinoNonFiscale As System.Windows.Forms.TextBox
    Friend WithEvents Label235 As System.Windows.Forms.Label
    Friend WithEvents chkStampaStringaInizialeScontrinoNonFiscale As System.Windows.Forms.CheckBox
    Friend WithEvents txtStringaInizialeScontrinoNonFiscale As System.Windows.Forms.TextBox
    Friend WithEvents Label233 As System.Windows.Forms.Label
    Friend WithEvents Label179 As System.Windows.Forms.Label
    Friend WithEvents txtTestataScontrinoAggiuntivo As System.Windows.Forms.TextBox
    Friend WithEvents Label180 As System.Windows.Forms.Label
    Friend WithEvents UiTabPage5 As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents chkStampaStringaFinaleScontrinoFiscale As System.Windows.Forms.CheckBox
    Friend WithEvents txtStringaFinaleScontrinoFiscale As System.Windows.Forms.TextBox
    Friend WithEvents chkStampaDataDiSostituzione As System.Windows.Forms.CheckBox
    Friend WithEvents txtTestoDataDiSostituzione As System.Windows.Forms.TextBox
    Friend WithEvents txtLarghezzaStringaFinaleScontrinoFiscale As System.Windows.Forms.TextBox
    Friend WithEvents Label234 As System.Windows.Forms.Label
    Friend WithEvents Label132 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtNumeroMassimoRigheFineScontrino As System.Windows.Forms.TextBox
    Friend WithEvents Label270 As System.Windows.Forms.Label
    Friend WithEvents tabFidelity As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtTestoStampaScontrinoFidelity As System.Windows.Forms.TextBox
    Friend WithEvents chkCodiceCard As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents grpStampaFidelity As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents optFidelityModificato As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optFidelityNoZero As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optFidelitySempre As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents chkPuntiFideDaStornare As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkPuntiFideDaAcquisire As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkStampaScontrinoFidelity As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkPuntiFideStornati As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkPuntiFideAcquisiti As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chkScegliSempreTuttiElementiInScontrinoDiCortesia As System.Windows.Forms.CheckBox
    Friend WithEvents Label277 As System.Windows.Forms.Label
    Friend WithEvents chkScegliElementiInScontrinoDiCortesia As System.Windows.Forms.CheckBox
    Friend WithEvents chkAbilitaPromoArticolo As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkGiacenzeWEBAncheNegativi As System.Windows.Forms.CheckBox
    Friend WithEvents chkCassaStampaRiferimentiArticolo As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkScontriniApriTouchAllAvvio As System.Windows.Forms.CheckBox
    Friend WithEvents chkAttivaAutomaticmanete2Scontrino As Janus.Windows.EditControls.UICheckBox

    ''' <summary>
    ''' Dim at class level makes these Private, shared by every partial part of the class; being
    ''' Integer, they hold 0 until assigned.
    ''' </summary>
    Dim FasciaPrezzo As Integer
    Dim CifreDecimali As Integer
    Dim CifreDecimaliTotale As Integer

    ' Each group of options keeps its choice as the position of the checked button: "Pieno" is
    ' price band 0 and Prezzo 1-5 are bands 1-5; '9', '9,9' and '9,99' are 0, 1 and 2 decimals.
    Private Sub rbPrezzo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbPrezzoPieno.CheckedChanged, rbPrezzo1.CheckedChanged, rbPrezzo2.CheckedChanged, rbPrezzo3.CheckedChanged, rbPrezzo4.CheckedChanged, rbPrezzo5.CheckedChanged
        If CType(sender, Janus.Windows.EditControls.UIRadioButton).Checked Then FasciaPrezzo = Array.IndexOf(New Object() {rbPrezzoPieno, rbPrezzo1, rbPrezzo2, rbPrezzo3, rbPrezzo4, rbPrezzo5}, sender)
    End Sub

    Private Sub rbDecimali_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbDecimali0.CheckedChanged, rbDecimali1.CheckedChanged, rbDecimali2.CheckedChanged
        If CType(sender, Janus.Windows.EditControls.UIRadioButton).Checked Then CifreDecimali = Array.IndexOf(New Object() {rbDecimali0, rbDecimali1, rbDecimali2}, sender)
    End Sub

    Private Sub rbDecimaliTotale_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbDecimaliTotale0.CheckedChanged, rbDecimaliTotale1.CheckedChanged, rbDecimaliTotale2.CheckedChanged
        If CType(sender, Janus.Windows.EditControls.UIRadioButton).Checked Then CifreDecimaliTotale = Array.IndexOf(New Object() {rbDecimaliTotale0, rbDecimaliTotale1, rbDecimaliTotale2}, sender)
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        frmDorvoRio.objCurrentView.UnloadObjectView()
    End Sub
End Class
