' Declares the controls of a designer-generated Windows Forms form as Friend WithEvents fields,
' together with five private String fields. A Janus UIPanelManager, a UIPanelGroup and a set of
' UIPanel and UIPanelInnerContainer fields split the form into dockable sections. Group boxes,
' check boxes, text boxes, combo boxes, radio buttons, buttons, labels and two dialogs fill those
' sections. Because every control field is WithEvents, any method with a Handles clause on one of
' them is attached when the field is assigned and detached when it is reassigned. The Imports
' statements at the top apply only to this source file.
Imports DBBase.Generale
Imports PaletteForm.General
Imports Negozi.General.Parametri
Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls
Imports Negozi.General
Imports System.Data.SqlClient
Imports DorvoRio.DBConnection
Imports MRG.Controls.UI
Imports DorvoRio.DO
Imports GestionePaginata

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImpostazioniServer
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Holds the Janus dock manager that the UIPanel and UIPanelGroup fields below work with. Each
    ''' panel is declared next to a UIPanelInnerContainer, but their names do not always match. For
    ''' example, uiNegozio is followed by uiCassaContainer and uiTools by uiPanel0Container, so a
    ''' container's name alone does not show which panel it belongs to.
    ''' </summary>
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiPanelBottom As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanelBottomContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    ''' <summary>
    ''' The two buttons declared here are plain Janus UIButtons. Because they are WithEvents, any
    ''' Click handler written with Handles UiButtonAnnulla.Click or Handles UiConferma.Click stays
    ''' wired only while the field keeps the same instance.
    ''' </summary>
    Friend WithEvents UiButtonAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiConferma As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnCaricaTblDesVar As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdImportVecchioDB As Janus.Windows.EditControls.UIButton
    ''' <summary>
    ''' A single OpenFileDialog instance. Its FileName and InitialDirectory keep their values
    ''' between ShowDialog calls for as long as this field holds the same object.
    ''' </summary>
    Friend WithEvents fileDatabase As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblLog As System.Windows.Forms.Label
    ''' <summary>
    ''' A Janus UIPanelGroup, which can host several UIPanels inside one docked area, unlike a
    ''' single UIPanel.
    ''' </summary>
    Friend WithEvents uiImpostazioni As Janus.Windows.UI.Dock.UIPanelGroup
    Friend WithEvents uiConnessioni As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiConnessioniContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    ''' <summary>
    ''' The six check boxes from here on form two sets of three. One set carries the SYS/Sys prefix
    ''' and the other the User prefix, and each set has File, SQL and MDB variants. The SYS set has
    ''' a matching text box, txtCnnSysLog, and the User set has txtCnnUserLog. Any change to one set
    ''' should be mirrored in the other.
    ''' </summary>
    Friend WithEvents chkSYSFile As System.Windows.Forms.CheckBox
    Friend WithEvents chkSysSQL As System.Windows.Forms.CheckBox
    Friend WithEvents chkSysMDB As System.Windows.Forms.CheckBox
    Friend WithEvents chkUserFile As System.Windows.Forms.CheckBox
    Friend WithEvents chkUserSQL As System.Windows.Forms.CheckBox
    Friend WithEvents chkUserMDB As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' TextBox.Text is always a String and is never Nothing. The value is empty when nothing is
    ''' typed, so code that reads these connection text boxes must treat "" as a real possible
    ''' value.
    ''' </summary>
    Friend WithEvents txtCnnPrincipale As System.Windows.Forms.TextBox
    Friend WithEvents txtCnnSysLog As System.Windows.Forms.TextBox
    Friend WithEvents txtCnnUserLog As System.Windows.Forms.TextBox
    Friend WithEvents uiNegozio As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiCassaContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uiGenerali As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiGeneraliContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents UiGroupBox3 As Janus.Windows.EditControls.UIGroupBox
    ''' <summary>
    ''' txtIDNegozio, txtCassaPredefinita, txtIVA, txtIDProcesso and similar boxes take free text.
    ''' Any numeric meaning has to come from parsing, and parsing must cope with empty or non-digit
    ''' input. For example, Integer.Parse("") throws, while Integer.TryParse("", n) returns False
    ''' and sets n to 0.
    ''' </summary>
    Friend WithEvents txtIDNegozio As System.Windows.Forms.TextBox
    Friend WithEvents txtCassaPredefinita As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtOperatorePredefinito As System.Windows.Forms.TextBox
    Friend WithEvents txtStagioneCorrente As System.Windows.Forms.TextBox
    Friend WithEvents txtIVA As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtIDProcesso As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    ''' <summary>
    ''' chkViewSystemLog is a standard WinForms CheckBox. Its Checked property is a Boolean, while
    ''' CheckState also allows Indeterminate when ThreeState is enabled.
    ''' </summary>
    Friend WithEvents chkViewSystemLog As System.Windows.Forms.CheckBox
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents chkAbilitaImportExport As System.Windows.Forms.CheckBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chkDefaultUser As System.Windows.Forms.CheckBox
    Friend WithEvents txtFilesSRCPath As System.Windows.Forms.TextBox
    Friend WithEvents txtFTPPath As System.Windows.Forms.TextBox
    Friend WithEvents txtFTPPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtTipoDB As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents uiScontrini As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiNegozi2Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents UiGroupBox4 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    ''' <summary>
    ''' txtTentativiLetturaBarcode and txtGiorniRicercaResi hold counts as text. A value such as "3"
    ''' has to be converted before use, and "-1" or "abc" also reach the reading code unchanged
    ''' because a TextBox does not restrict input.
    ''' </summary>
    Friend WithEvents txtTentativiLetturaBarcode As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtGiorniRicercaResi As System.Windows.Forms.TextBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents chkVisualizzaTempi As System.Windows.Forms.CheckBox
    Friend WithEvents uiTools As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel0Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents UiFTPBackup As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents chkSogliaBloccoClient As System.Windows.Forms.CheckBox
    Friend WithEvents uiCassa As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiImpostazioniCassaContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents UiGroupBox5 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    ''' <summary>
    ''' txtTimeoutConnessioneCassa is plain text like the others. Anything that turns it into a
    ''' timeout must parse it and choose what to do with empty or non-numeric input.
    ''' </summary>
    Friend WithEvents txtTimeoutConnessioneCassa As System.Windows.Forms.TextBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents btnTestCassa As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiGroupBox7 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents UiButton1 As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiGroupBox6 As Janus.Windows.EditControls.UIGroupBox
    ''' <summary>
    ''' cmbBaudRate, cmbParita, cmbBitStop and cmbDataBits are Janus UIComboBoxes declared in the
    ''' same run as txtCOMPorta and UiGroupBox6. The port is a free-text TextBox, while the other
    ''' four settings are picked from lists.
    ''' </summary>
    Friend WithEvents cmbBaudRate As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents txtCOMPorta As System.Windows.Forms.TextBox
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents cmbParita As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents cmbBitStop As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents cmbDataBits As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    ''' <summary>
    ''' cmbCassa is a Janus UIComboBox, so the current choice is read through its selection
    ''' properties rather than through a TextBox-style field.
    ''' </summary>
    Friend WithEvents cmbCassa As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    ''' <summary>
    ''' txtMillisecondiBuffer and txtByteBuffer are separate text boxes for a time value and a byte
    ''' count. Each has to be parsed on its own; an empty one gives no value.
    ''' </summary>
    Friend WithEvents txtMillisecondiBuffer As System.Windows.Forms.TextBox
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents txtByteBuffer As System.Windows.Forms.TextBox
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents chkChiudiScontrino As System.Windows.Forms.CheckBox
    Friend WithEvents UiGroupBox8 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents txtCodiceNegozio As System.Windows.Forms.TextBox
    Friend WithEvents UiButton2 As Janus.Windows.EditControls.UIButton
    Friend WithEvents uiReports As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanelReportsContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents UiGroupBox9 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents chkRptGiacenzaClient As System.Windows.Forms.CheckBox
    Friend WithEvents uiPanelReportContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uiPanelReport As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents txtSogliaReportStatVenduto As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents uiBolle As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanelBolleContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    ''' <summary>
    ''' txtSconto1, txtSconto2 and txtSconto3 are declared in reverse order here. Declaration order
    ''' has no effect on tab order or layout, which come from each control's properties.
    ''' </summary>
    Friend WithEvents txtSconto3 As System.Windows.Forms.TextBox
    Friend WithEvents txtSconto2 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtSconto1 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    ''' <summary>
    ''' txtSogliaPrezzoDiverso sits next to chkBloccoPrezzoClient. The text box holds the threshold
    ''' as text, and the check box holds an on/off flag.
    ''' </summary>
    Friend WithEvents txtSogliaPrezzoDiverso As System.Windows.Forms.TextBox
    Friend WithEvents chkBloccoPrezzoClient As System.Windows.Forms.CheckBox
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents txtFasciaPrezzo As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents UiGroupBox10 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents chkRaggruppaBolle As System.Windows.Forms.CheckBox
    Friend WithEvents chkNuovoArticoloDaScontrino As System.Windows.Forms.CheckBox
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents txtGiorniSyncCS As System.Windows.Forms.TextBox
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents UiButton3 As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents chkRptGiacenzaNegativa As System.Windows.Forms.CheckBox
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents chkRptCostoVenduto As System.Windows.Forms.CheckBox
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents chkModuloInventario As System.Windows.Forms.CheckBox
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents chkRaggruppaInventario As System.Windows.Forms.CheckBox
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents chkEscludiUltimaPLInventario As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' txtCartellaOutput and txtCartellaInput have matching buttons, cmdCartellaOutput and
    ''' cmdCartellaInput, and matching labels, lblCartellaCassaOutput and lblCartellaCassaIn.
    ''' </summary>
    Friend WithEvents txtCartellaOutput As System.Windows.Forms.TextBox
    Friend WithEvents txtCartellaInput As System.Windows.Forms.TextBox
    Friend WithEvents cmdCartellaOutput As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdCartellaInput As Janus.Windows.EditControls.UIButton
    ''' <summary>
    ''' Only one FolderBrowserDialog is declared. Choosing both the input and the output folder
    ''' therefore goes through the same instance, and its SelectedPath keeps the last folder picked
    ''' until it is set again.
    ''' </summary>
    Friend WithEvents cartellaCassa As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents lblCartellaCassaOutput As System.Windows.Forms.Label
    Friend WithEvents lblCartellaCassaIn As System.Windows.Forms.Label
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents chkRptOrdinatoGiacenzaClient As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' txtTimeoutCmdReport is a text box. A timeout built from it needs parsing and must handle
    ''' empty input.
    ''' </summary>
    Friend WithEvents txtTimeoutCmdReport As System.Windows.Forms.TextBox
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents chkControllaTotaleCassa As System.Windows.Forms.CheckBox
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents chkChiediStagioneTR As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' optPrezzo and optCosto are two Janus UIRadioButtons. The choice between them is read from
    ''' each one's checked state, since no single field holds it.
    ''' </summary>
    Friend WithEvents optPrezzo As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optCosto As Janus.Windows.EditControls.UIRadioButton
    ''' <summary>
    ''' cmbModalita is another Janus UIComboBox; its selection has to be read through the combo's
    ''' own properties.
    ''' </summary>
    Friend WithEvents cmbModalita As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents chkModalitaLibri As System.Windows.Forms.CheckBox
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents chkAbilitaBolleToPL As System.Windows.Forms.CheckBox
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents chkAbilitaGruppiTaglie As System.Windows.Forms.CheckBox
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents chkStampaBarcode As System.Windows.Forms.CheckBox
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents chkMultiScontrini As System.Windows.Forms.CheckBox
    Friend WithEvents uiPL_Ordini As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPL_OrdiniContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents chkBloccaDescrizione As System.Windows.Forms.CheckBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents chkStagioneNonCorrente As System.Windows.Forms.CheckBox
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents chkModificaArticoloDaOrdine As System.Windows.Forms.CheckBox
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents chkChiediStagionePL As System.Windows.Forms.CheckBox
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents Label125 As System.Windows.Forms.Label
    Friend WithEvents chkCreaPLeOrdini As System.Windows.Forms.CheckBox
    Friend WithEvents uiAnagrafica As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiAnagraficaContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uiStoricizzazione As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiStoricizzazioneContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    ''' <summary>
    ''' txtPathBackupStoricizzazione is declared with chkBackupAutomaticoStoricizzazione. The path
    ''' is free text, and nothing in the TextBox type checks that it names an existing folder.
    ''' </summary>
    Friend WithEvents txtPathBackupStoricizzazione As System.Windows.Forms.TextBox
    Friend WithEvents chkBackupAutomaticoStoricizzazione As System.Windows.Forms.CheckBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    ''' <summary>
    ''' txtSoglia2AvvisoGiacenza and txtSogliaAvvisoGiacenza are two separate threshold boxes. Each
    ''' is read as text, so comparing them requires parsing both first.
    ''' </summary>
    Friend WithEvents txtSoglia2AvvisoGiacenza As System.Windows.Forms.TextBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents txtSogliaAvvisoGiacenza As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label116 As System.Windows.Forms.Label
    Friend WithEvents chkRipulisciArticoliNonUsati As System.Windows.Forms.CheckBox
    Friend WithEvents Label115 As System.Windows.Forms.Label
    Friend WithEvents Label119 As System.Windows.Forms.Label
    Friend WithEvents Label121 As System.Windows.Forms.Label
    ''' <summary>
    ''' Unlike the earlier declarations, these use the unqualified names CheckBox, TextBox and
    ''' Label. This file has no Imports System.Windows.Forms, so those names resolve through
    ''' project-level imports to the same types as the fully qualified declarations above.
    ''' </summary>
    Friend WithEvents chkPermettiDisabilitazioneStampaFiscale As CheckBox
    Friend WithEvents chkMostraStampaAnalisi As CheckBox
    Friend WithEvents chkAttivaAutomaticamente2Scontrino As CheckBox
    ''' <summary>
    ''' txtScontoMassimo accepts any text, including values such as "150" or "-5". Any range limit
    ''' on it has to be enforced where the text is read.
    ''' </summary>
    Friend WithEvents txtScontoMassimo As TextBox
    Friend WithEvents Label304 As Label
    ''' <summary>
    ''' txtCASSANumeroPagamentoContante, txtCASSANumeroPagamentoElettronico and txtCASSARepartoIva22
    ''' are plain TextBoxes. Their contents are strings that must be converted wherever a number is
    ''' expected.
    ''' </summary>
    Friend WithEvents txtCASSANumeroPagamentoContante As TextBox
    Friend WithEvents Label305 As Label
    Friend WithEvents txtCASSANumeroPagamentoElettronico As TextBox
    Friend WithEvents Label306 As Label
    Friend WithEvents chkEdiposViaTCP As CheckBox
    ''' <summary>
    ''' CheckBox1 keeps a default designer name, unlike the chk-prefixed check boxes around it.
    ''' </summary>
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents Label307 As Label
    Friend WithEvents txtCASSARepartoIva22 As TextBox

    ''' <summary>
    ''' These five private Strings are not controls and not WithEvents. They stay Nothing until
    ''' assigned, and only code inside frmImpostazioniServer, in any part of the partial class, can
    ''' read or set them.
    ''' </summary>
    Private CstvServer As String
    Private CstvIstanza As String
    Private CstvDatabase As String
    Private CstvUsername As String
    Private CstvPassword As String

End Class
