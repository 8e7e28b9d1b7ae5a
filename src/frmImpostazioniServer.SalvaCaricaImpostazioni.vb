Imports DorvoRio.fendalia.common
Imports DorvoRio.fendalia.abstractApp
Imports System.Xml
Imports DorvoRio.Manager
Imports System.data
Imports System.Data.OleDb
Imports Microsoft.Win32
Imports MRG.Controls.UI
Imports Microsoft.PointOfService

Partial Public Class frmImpostazioniServer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes every setting in a fixed order: the main config file, the system log4net file,
    ''' the user log4net file, then the CFGManager properties. The first exception stops the
    ''' sequence. Each file is saved as soon as it changes and nothing is rolled back, so
    ''' everything written before the failure stays written.
    ''' </summary>
    Private Sub UiConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UiConferma.Click

        ' The success path and the error handler each reset the cursor themselves; there is no
        ' Finally, so any new way out of this block must reset it too.
        Try

            Cursor.Current = Cursors.WaitCursor

            'PART 1, I PARAMETRI DI AVVIO
            Dim cfgDOC As New XmlDocument
            ' The .\ paths resolve against the current working directory, not the executable's
            ' folder. Starting from another directory points at other files, or fails if they
            ' are missing there.
            cfgDOC.Load(".\DorvoRio.exe.config")

            ' The entry is matched by its name attribute. A missing entry is reported instead
            ' of skipped, so a renamed entry cannot silently keep the old string.
            Dim cfgCnnNode As XmlNode = cfgDOC.SelectSingleNode("configuration/connectionStrings/add[@name='DorvoRio.My.MySettings.cnnDbNegozi']")
            ' Throwing here, before anything is written, leaves all three files and every
            ' CFGManager property as they were.
            If cfgCnnNode Is Nothing Then
                Throw New Exception("Stringa di connessione mancante")
            End If
            ' If the entry exists but has no connectionString attribute, Attributes returns
            ' Nothing. The assignment then throws NullReferenceException, which is handled
            ' below.
            cfgCnnNode.Attributes("connectionString").Value = Me.txtCnnPrincipale.Text
            ' Saved at once, so a later failure in this method does not undo the new main
            ' connection string.
            cfgDOC.Save(".\DorvoRio.exe.config")

            ' Load replaces the whole content of cfgDOC, which lets the same document object
            ' be reused for each file.
            cfgDOC.Load(".\ConfigurationFiles\SystemLog4Net.config")
            ' In the log4net files the connection string is the value attribute of a
            ' connectionString child of the appender named MSSQLAppender, not the connectionString
            ' attribute of an add element as in the main config.
            cfgCnnNode = cfgDOC.SelectSingleNode("configuration/log4net/appender[@name='MSSQLAppender']/connectionString")
            ' Failing here leaves both log4net files and all CFGManager properties unchanged,
            ' while the main config already holds the new string.
            If cfgCnnNode Is Nothing Then
                Throw New Exception("Stringa di connessione mancante")
            End If
            ' The text is written exactly as typed; an empty box stores an empty value.
            cfgCnnNode.Attributes("value").Value = Me.txtCnnSysLog.Text
            ' The connection string is saved before the appender references are toggled. Each
            ' toggle below saves again, so the file on disk reflects the last completed step.
            cfgDOC.Save(".\ConfigurationFiles\SystemLog4Net.config")

            ' Each logging target follows the same rule. If the box is checked and the
            ' reference is missing, an appender-ref is added under root. If the box is
            ' unchecked and the reference is present, it is removed. Otherwise nothing changes
            ' and the file is not rewritten. Repeated saves therefore never add a second
            ' reference, and only the first matching reference is removed.
            cfgCnnNode = cfgDOC.SelectSingleNode("configuration/log4net/root/appender-ref[@ref='MSSQLAppender']")
            ' The checkbox controls only the reference under root. The appender definition
            ' stays in the file, so enabling the target again needs no connection data.
            If Me.chkSysSQL.Checked Then
                If cfgCnnNode Is Nothing Then
                    ' The root element is required. If it is absent, AppendChild is called on
                    ' Nothing and the save ends in the error handler.
                    cfgCnnNode = cfgDOC.SelectSingleNode("configuration/log4net/root")
                    ' cfgDOC is passed in because XmlNode.AppendChild accepts only nodes
                    ' created by the same document.
                    cfgCnnNode.AppendChild(creaNodoAppender(cfgDOC, "MSSQLAppender"))
                    cfgDOC.Save(".\ConfigurationFiles\SystemLog4Net.config")
                End If
            Else
                If cfgCnnNode IsNot Nothing Then
                    ' ParentNode is root, so RemoveChild detaches just this reference; if root
                    ' holds the same reference twice, each save removes one of them.
                    cfgCnnNode.ParentNode.RemoveChild(cfgCnnNode)
                    cfgDOC.Save(".\ConfigurationFiles\SystemLog4Net.config")
                End If
            End If

            ' Same add/remove rule, applied to the AccessAppender reference.
            cfgCnnNode = cfgDOC.SelectSingleNode("configuration/log4net/root/appender-ref[@ref='AccessAppender']")
            ' For example, unchecking chkSysMDB while root holds an AccessAppender reference
            ' removes it and saves; saving again with the box still unchecked finds nothing and
            ' leaves the file as it is.
            If Me.chkSysMDB.Checked Then
                If cfgCnnNode Is Nothing Then
                    cfgCnnNode = cfgDOC.SelectSingleNode("configuration/log4net/root")
                    ' Only the reference is created; log4net matches it by name to an appender
                    ' element called AccessAppender, which the file must already define.
                    cfgCnnNode.AppendChild(creaNodoAppender(cfgDOC, "AccessAppender"))
                    cfgDOC.Save(".\ConfigurationFiles\SystemLog4Net.config")
                End If
            Else
                If cfgCnnNode IsNot Nothing Then
                    cfgCnnNode.ParentNode.RemoveChild(cfgCnnNode)
                    cfgDOC.Save(".\ConfigurationFiles\SystemLog4Net.config")
                End If
            End If

            ' Same add/remove rule, applied to the RollingFile reference.
            cfgCnnNode = cfgDOC.SelectSingleNode("configuration/log4net/root/appender-ref[@ref='RollingFile']")
            If Me.chkSYSFile.Checked Then
                If cfgCnnNode Is Nothing Then
                    cfgCnnNode = cfgDOC.SelectSingleNode("configuration/log4net/root")
                    ' AppendChild places the new reference after every existing child of root.
                    cfgCnnNode.AppendChild(creaNodoAppender(cfgDOC, "RollingFile"))
                    cfgDOC.Save(".\ConfigurationFiles\SystemLog4Net.config")
                End If
            Else
                If cfgCnnNode IsNot Nothing Then
                    cfgCnnNode.ParentNode.RemoveChild(cfgCnnNode)
                    cfgDOC.Save(".\ConfigurationFiles\SystemLog4Net.config")
                End If
            End If


            ' The user log file repeats the system log steps with its own connection string
            ' and checkboxes. Its MSSQLAppender must exist, or the save stops before any
            ' CFGManager property is assigned.
            cfgDOC.Load(".\ConfigurationFiles\UserLog4Net.config")
            ' The user file is queried with the same paths as the system file, so both must share
            ' the configuration/log4net layout and an appender named MSSQLAppender.
            cfgCnnNode = cfgDOC.SelectSingleNode("configuration/log4net/appender[@name='MSSQLAppender']/connectionString")
            ' Failing here leaves the user file and every CFGManager property unchanged, while the
            ' main config and the system log4net file are already saved.
            If cfgCnnNode Is Nothing Then
                Throw New Exception("Stringa di connessione mancante")
            End If
            ' The user log's connection string is saved even when chkUserSQL is unchecked, so it
            ' is already in place when that target is enabled later.
            cfgCnnNode.Attributes("value").Value = Me.txtCnnUserLog.Text
            cfgDOC.Save(".\ConfigurationFiles\UserLog4Net.config")

            cfgCnnNode = cfgDOC.SelectSingleNode("configuration/log4net/root/appender-ref[@ref='MSSQLAppender']")
            ' The three user checkboxes act only on the user file, just as chkSysSQL, chkSysMDB
            ' and chkSYSFile act only on the system file; the two files are toggled independently.
            If Me.chkUserSQL.Checked Then
                If cfgCnnNode Is Nothing Then
                    cfgCnnNode = cfgDOC.SelectSingleNode("configuration/log4net/root")
                    cfgCnnNode.AppendChild(creaNodoAppender(cfgDOC, "MSSQLAppender"))
                    cfgDOC.Save(".\ConfigurationFiles\UserLog4Net.config")
                End If
            Else
                If cfgCnnNode IsNot Nothing Then
                    cfgCnnNode.ParentNode.RemoveChild(cfgCnnNode)
                    cfgDOC.Save(".\ConfigurationFiles\UserLog4Net.config")
                End If
            End If

            ' Same add/remove rule for the user file's AccessAppender reference.
            cfgCnnNode = cfgDOC.SelectSingleNode("configuration/log4net/root/appender-ref[@ref='AccessAppender']")
            If Me.chkUserMDB.Checked Then
                If cfgCnnNode Is Nothing Then
                    cfgCnnNode = cfgDOC.SelectSingleNode("configuration/log4net/root")
                    cfgCnnNode.AppendChild(creaNodoAppender(cfgDOC, "AccessAppender"))
                    cfgDOC.Save(".\ConfigurationFiles\UserLog4Net.config")
                End If
            Else
                If cfgCnnNode IsNot Nothing Then
                    cfgCnnNode.ParentNode.RemoveChild(cfgCnnNode)
                    cfgDOC.Save(".\ConfigurationFiles\UserLog4Net.config")
                End If
            End If


            ' The user file's RollingFile reference is the last file step; after it only
            ' properties and a few frmDorvoRio controls change, plus the IvaManager call for the
            ' gift VAT code.
            cfgCnnNode = cfgDOC.SelectSingleNode("configuration/log4net/root/appender-ref[@ref='RollingFile']")
            If Me.chkUserFile.Checked Then
                If cfgCnnNode Is Nothing Then
                    cfgCnnNode = cfgDOC.SelectSingleNode("configuration/log4net/root")
                    cfgCnnNode.AppendChild(creaNodoAppender(cfgDOC, "RollingFile"))
                    cfgDOC.Save(".\ConfigurationFiles\UserLog4Net.config")
                End If
            Else
                If cfgCnnNode IsNot Nothing Then
                    cfgCnnNode.ParentNode.RemoveChild(cfgCnnNode)
                    cfgDOC.Save(".\ConfigurationFiles\UserLog4Net.config")
                End If
            End If


            'PART 2,I PARAMETRI DI CONFIGURAZIONE
            CFGManager.Modalita = Me.cmbModalita.SelectedValue.ToString
            ' Modalita, just above, reads SelectedValue.ToString and throws when no mode is
            ' selected, so this line is reached only with a mode chosen.
            CFGManager.TipoDB = txtTipoDB.Text
            CFGManager.CodiceClienteWeb = Me.txtCodiceCliente.Text
            ' Here the shop is free text, while frmImpostazioni picks it from the shop list; both
            ' assign the same property, so whichever saves last wins.
            CFGManager.IDNegozio = Me.txtIDNegozio.Text
            CFGManager.DefaultUser = Me.chkDefaultUser.Checked

            CFGManager.FilesSrcPath = Me.txtFilesSRCPath.Text
            CFGManager.FilesDestPath = Me.txtFilesDESTPath.Text
            CFGManager.FTPPath = Me.txtFTPPath.Text
            CFGManager.FTPPassword = Me.txtFTPPassword.Text

            ' These lengths are assigned from text; if a property is numeric, VB converts the text
            ' implicitly and text that is not a number throws, ending the save at that line.
            CFGManager.LunghezzaMinBarcode = Me.txtLunghezzaMinBarcode.Text
            CFGManager.LunghezzaMaxBarcode = Me.txtLunghezzaMaxBarcode.Text
            CFGManager.LunghezzaMinCodiceArticolo = Me.txtLunghezzaMinArticolo.Text
            CFGManager.LunghezzaMaxCodiceArticolo = Me.txtLunghezzaMaxArticolo.Text
            CFGManager.BarcodeEAN = Me.chkBarcodeEAN.Checked

            CFGManager.ViewSystemLog = Me.chkViewSystemLog.Checked
            ' frmImpostazioni writes this property too and refuses 0 on a CLIENT till; no such
            ' check is made here.
            CFGManager.CassaPredefinita = Me.txtCassaPredefinita.Text
            ' Stored as typed. frmImpostazioni reads the first two characters as the season code
            ' and the next four as the year, so text shorter than six characters shows there as no
            ' season.
            CFGManager.StagioneCorrente = Me.txtStagioneCorrente.Text
            CFGManager.OperatorePredefinito = Me.txtOperatorePredefinito.Text

            ' The three discounts come from text and follow the same implicit conversion as the
            ' lengths above.
            CFGManager.Sconto1 = Me.txtSconto1.Text
            CFGManager.Sconto2 = Me.txtSconto2.Text
            CFGManager.Sconto3 = Me.txtSconto3.Text

            ' The return-search days and the price band are stored from their boxes as they are.
            CFGManager.GiorniRicercaResi = Me.txtGiorniRicercaResi.Text
            CFGManager.FasciaPrezzo = Me.txtFasciaPrezzo.Text

            ' Decimals for the unit price and for the total are kept as separate settings, each
            ' paired with its own truncation flag below.
            CFGManager.DecimaliInPrezzo = Me.txtDecimaliInPrezzo.Text
            CFGManager.DecimaliInPrezzoTotale = Me.txtDecimaliInTotale.Text
            ' The two stock warning thresholds are separate settings and are not compared with
            ' each other here.
            CFGManager.SogliaAvvisoGiacenza = Me.txtSogliaAvvisoGiacenza.Text
            CFGManager.Soglia2AvvisoGiacenza = Me.txtSoglia2AvvisoGiacenza.Text
            CFGManager.IVA = Me.txtIVA.Text

            CFGManager.TroncaDecimali = Me.chkTroncaDecimaliPrezzo.Checked
            CFGManager.TroncaDecimaliPrezzoTotale = Me.chkTroncaDecimaliTotale.Checked
            CFGManager.DecimaliInPrezzoTotale = Me.txtDecimaliInTotale.Text
            CFGManager.TroncaDecimaliPrezzoTotale = Me.chkTroncaDecimaliTotale.Checked
            ' Receipt and payment flags are copied straight from their checkboxes; each is read
            ' back one for one by caricaImpostazioni.
            CFGManager.EmettiScontrinoFiscale = Me.chkEmettiScontrinoFiscale.Checked
            CFGManager.ChiediImporto = Me.chkChiediImporto.Checked
            CFGManager.SuddividiImportoPagamento = Me.chkSuddividiImporto.Checked
            CFGManager.TipoPagamentoPOS = Me.chkPagamentoPOS.Checked
            CFGManager.TipoPagamentoCARTA = Me.chkPagamentoCARTA.Checked
            CFGManager.TipoPagamentoASSEGNO = Me.chkPagamentoASSEGNO.Checked
            CFGManager.TipoPagamentoALTRO = Me.chkPagamentoALTRO.Checked
            CFGManager.MessaggiDebugCassa = Me.chkMessaggiDebugCassa.Checked


            ' Payment data, operator and per-line operator are independent flags; none of them is
            ' checked against another here.
            CFGManager.ChiediDatiPagamento = Me.chkChiediDatiPagamento.Checked
            CFGManager.ChiediOperatore = Me.chkChiediOperatore.Checked
            CFGManager.GestioneOperatorePerRigaVendita = Me.chkGestioneOperatoreInRiga.Checked

            ' The Olivetti output line count is stored from text next to the flag for reading data
            ' from the till.
            CFGManager.LeggiDatiDaCassa = Me.chkLeggiDatiDaCassa.Checked
            CFGManager.CassaOlivettiLineeOutput = Me.txtCassaOlivettiLineeOutput.Text
            CFGManager.AbilitaCardNegozio = Me.chkMostraCodiceCard.Checked

            CFGManager.AbilitaBuoniNegozio = Me.chkBuoniSconto.Checked
            ' Minimum length, discount and maximum purchase for shop vouchers are stored from text
            ' whether or not chkBuoniSconto is checked.
            CFGManager.LunghezzaMinimaBuoniNegozio = Me.txtLenMinBS.Text
            CFGManager.ScontoBuoniNegozio = Me.txtScontoBS.Text
            CFGManager.MaxAcquistoBuoniNegozio = Me.txtAcquistoMaxBS.Text
            CFGManager.Multiscontrini = Me.chkMultiScontrini.Checked

            ' Beep and season-warning flags, copied from their checkboxes.
            CFGManager.BeepSuRichiestaPrezzo = Me.chkBeepSuRichiestaPrezzo.Checked
            CFGManager.BeepSuRichiestaTagliaColore = Me.chkBeepSuRichiestaTagliaColore.Checked
            CFGManager.AvvisaStagioneNonCorrente = Me.chkStagioneNonCorrente.Checked

            ' The season prompt for PL and the order-edit flag are independent of each other.
            CFGManager.ChiediStagionePL = Me.chkChiediStagionePL.Checked
            CFGManager.ModificaArticoliDaOrdine = Me.chkModificaArticoloDaOrdine.Checked

            CFGManager.DeduzioniConSconti = Me.chkDeduzioniConSconti.Checked

            CFGManager.ControllaPLDaCaricare = Me.checkPLDaCaricare.Checked


            CFGManager.ChiediStagioneTR = Me.chkChiediStagioneTR.Checked

            CFGManager.RaggruppaBolle = Me.chkRaggruppaBolle.Checked
            ' True only while optCosto is checked. Any other option in that group stores
            ' False.
            CFGManager.ScaricaBollaAlCosto = Me.optCosto.Checked

            ' Delivery-note to PL flags, stored from their checkboxes.
            CFGManager.AbilitaBolleToPL = Me.chkAbilitaBolleToPL.Checked
            CFGManager.CreaPLdaBolla = Me.chkCreaPLdaBolla.Checked
            CFGManager.ChiediPathBolleToPL = Me.chkChiediPathBolleToPL.Checked
            CFGManager.ChiediStampaAlSalvaBolla = Me.chkStampaBollaSalvata.Checked
            ' Only optStampaArticolo is tested. Any other state of the option group stores
            ' "Taglia".
            If Me.optStampaArticolo.Checked Then
                ' "Articolo" is the exact text caricaImpostazioni compares with on load; any other
                ' stored value is shown there as the taglia/colore option.
                CFGManager.DettaglioStampaBolle = "Articolo"
            Else
                CFGManager.DettaglioStampaBolle = "Taglia"
            End If
            ' CType of Nothing to String yields Nothing, so with no selection the sort order
            ' is stored as Nothing rather than failing.
            CFGManager.OrdinamentoStampaBolle = CType(Me.cmbOrdinamento.SelectedValue, String)
            ' Only optCostoCostoScontato is read; caricaImpostazioni rebuilds the group by setting
            ' optCostoPrezzo to the opposite value.
            CFGManager.StoricoBolleCostoeCostoScontato = Me.optCostoCostoScontato.Checked
            CFGManager.SogliaReportStatVenduto = Me.txtSogliaReportStatVenduto.Text
            ' The report threshold and the process ID are stored from their boxes as typed.
            CFGManager.IDProcesso = Me.txtIDProcesso.Text

            CFGManager.AbilitaImportExport = Me.chkAbilitaImportExport.Checked

            ' The Dradetix sync switch and automatic FTP are stored here; their connection details
            ' are assigned further down.
            CFGManager.AbilitaSyncDradetix = Me.chkAbilitaSyncDradetix.Checked
            CFGManager.AutoFTP = Me.chkAutoFTP.Checked

            CFGManager.TempiDiEsecuzione = Me.chkVisualizzaTempi.Checked

            ' The client price-block threshold is stored from text alongside its enabling
            ' checkbox.
            CFGManager.SogliaPrezzoBloccoClient = Me.txtSogliaPrezzoDiverso.Text
            CFGManager.ChiediPrezzoBloccoClient = Me.chkBloccoPrezzoClient.Checked

            ' SelectedItem is Nothing when no till type is chosen. Reading .Value then throws
            ' and the save stops here.
            CFGManager.TipoCassa = Me.cmbCassa.SelectedItem.Value

            ' COMPorta is the port number alone: the serial test button builds the name as "COM"
            ' plus this text, so "3" opens COM3.
            CFGManager.TimeoutConnessioneCassa = Me.txtTimeoutConnessioneCassa.Text
            CFGManager.COMPorta = Me.txtCOMPorta.Text

            ' Each serial parameter is converted from the item's Value. The combo lists must
            ' hold values convertible to Integer, or the save fails at that line.
            CFGManager.COMVelocita = CType(Me.cmbBaudRate.SelectedItem.Value, Integer)
            ' These are the same combo values the serial test button casts to
            ' System.IO.Ports.Parity and StopBits, so for example parity 2 means Even and stop
            ' bits 1 means One.
            CFGManager.COMParita = CType(Me.cmbParita.SelectedItem.Value, Integer)
            CFGManager.COMStop = CType(Me.cmbBitStop.SelectedItem.Value, Integer)
            CFGManager.COMDataBits = CType(Me.cmbDataBits.SelectedItem.Value, Integer)
            ' This reads SelectedValue rather than SelectedItem.Value, so with no handshake
            ' selected CType(Nothing, Integer) stores 0 instead of throwing.
            CFGManager.HandShakeCOM = CType(Me.cmbHandShake.SelectedValue, Integer)

            ' Like TipoCassa, this reads SelectedItem.Value and throws when no separator is
            ' selected.
            CFGManager.CarattereSeparatore = Me.cmbCarattereSeparatore.SelectedItem.Value

            ' Wait time and buffer size are stored from text, under the same implicit conversion
            ' as the other numeric boxes.
            CFGManager.MillisecondiAttesaCustom = Me.txtMillisecondiBuffer.Text
            CFGManager.ByteBufferCustom = Me.txtByteBuffer.Text

            CFGManager.ChiudiScontrino = Me.chkChiudiScontrino.Checked
            CFGManager.ControllaTotaleCassa = Me.chkControllaTotaleCassa.Checked


            ' The report flags for client stock, negative stock, ordered stock and cost of sales
            ' are independent of one another.
            CFGManager.RptGiacenzaClient = Me.chkRptGiacenzaClient.Checked
            CFGManager.RptGiacenzaNegativa = Me.chkRptGiacenzaNegativa.Checked
            CFGManager.RptOrdinatoGiacenzaClient = Me.chkRptOrdinatoGiacenzaClient.Checked
            CFGManager.RptCostoVenduto = Me.chkRptCostoVenduto.Checked

            ' The SQL timeout for reports is stored from text as typed.
            CFGManager.RptTimeoutComandoSql = Me.txtTimeoutCmdReport.Text

            ' CInt throws on empty or non-numeric text, which skips every assignment after
            ' this one. It uses the current culture and rounds halves to even, so under an
            ' Italian culture "12,5" becomes 12.
            CFGManager.SogliaReportRiordino = CInt(Me.txtSogliaReportRiordino.Text)

            ' Receipt-handling flags, one for one from their checkboxes.
            CFGManager.NuovoArticoloDaScontrino = Me.chkNuovoArticoloDaScontrino.Checked
            CFGManager.StampaBarcodeInScontrino = Me.chkStampaBarcode.Checked
            CFGManager.ApriCassettoFineScontrino = Me.chkApriCassetto.Checked
            CFGManager.EscludiPromoDaVendita = Me.chkEscludiPromo.Checked

            ' The supplementary receipt, the additional receipt and the automatic second receipt
            ' each have their own flag.
            CFGManager.StampaScontrinoSupplementare = Me.chkStampaScontrinoSupplementare.Checked
            CFGManager.StampaScontrinoAggiuntivo = Me.chkStampaScontrinoSupplementareAggiuntivo.Checked
            CFGManager.AttivaAutomaticamente2Scontrino = Me.chkAttivaAutomaticamente2Scontrino.Checked
            CFGManager.StampaBarcodeGrafico = Me.chkStampaBarcodeGrafici.Checked
            ' The path typed or picked with cmdSelezionaEseguibile is stored as it is; no check
            ' here that the file exists.
            CFGManager.EseguibileCassa = Me.txtEseguibileCassa.Text

            ' Settings for the additional receipt printer, stored from text; the numeric ones
            ' follow the implicit conversion rule.
            CFGManager.TestataScontrinoAggiuntivo = Me.txtTestataScontrinoAggiuntivo.Text
            CFGManager.NomeStampanteScontrinoAggiuntivo = Me.txtNomeStampanteScontrinoAggiuntivo.Text
            CFGManager.LunghezzaMassimaTestoStampanteAggiuntiva = Me.txtLunghezzaMassimaTestoStampanteAggiuntiva.Text
            CFGManager.IntervalloAttesaStampanteAggiuntiva = Me.txtIntervalloAttesaStampanteAggiuntiva.Text
            CFGManager.NumeroScontriniStampanteAggiuntiva = Me.txtNumeroScontriniStampanteAggiuntiva.Text

            ' The OPOS printer name is stored as typed.
            CFGManager.OPOSNomeStampante = Me.txtOPOSNomeStampante.Text

            ' Sync days come from text; the three flags after it come from checkboxes.
            CFGManager.GiorniDiSincronizzazione = Me.txtGiorniSyncCS.Text
            CFGManager.BeepSuInserimentoArticoliInScontrino = Me.chkBeep.Checked
            CFGManager.ModuloInventario = Me.chkModuloInventario.Checked
            CFGManager.BloccaDescrizione = Me.chkBloccaDescrizione.Checked

            ' The fiscal till's input and output folders are stored as typed, with no check that
            ' they exist.
            CFGManager.CartellaInputCassaFiscale = Me.txtCartellaInput.Text
            CFGManager.CartellaOutputCassaFiscale = Me.txtCartellaOutput.Text

            CFGManager.EscludiUltimaPLInventario = Me.chkEscludiUltimaPLInventario.Checked
            CFGManager.SommaQtaInventariate = Me.chkSommaQtaInventariate.Checked
            CFGManager.RaggruppaInventario = Me.chkRaggruppaInventario.Checked
            CFGManager.ModalitaLibri = Me.chkModalitaLibri.Checked
            CFGManager.BackupAutomaticoStoricizzazione = Me.chkBackupAutomaticoStoricizzazione.Checked
            ' The backup path is stored even when automatic backup is off, so it is kept for
            ' later.
            CFGManager.PathBackupStoricizzazione = Me.txtPathBackupStoricizzazione.Text

            CFGManager.RipulisciDaArticoliNonUsati = Me.chkRipulisciArticoliNonUsati.Checked


            ' Flags for size groups, PL discounts and creating PLs and orders, each from its own
            ' checkbox.
            CFGManager.AbilitaGruppiTaglie = Me.chkAbilitaGruppiTaglie.Checked
            CFGManager.ScontaPL = Me.chkScontaPL.Checked
            CFGManager.CreaPLeOrdini = Me.chkCreaPLeOrdini.Checked
            CFGManager.ForzaEsistenzaArticoliInCreaPLeOrdini = Me.chkForzaEsistenzaArtInCreaPL.Checked
            CFGManager.ForzaStagioneArticoliInCreaPLeOrdini = Me.chkForzaStagioneArtInCreaPL.Checked
            ' Read from the editor's Value, which is already numeric, so no text conversion can
            ' fail here.
            CFGManager.QtaDefaultInCreaPLeOrdini = Me.edQtaDefaultInCreaPL.Value
            CFGManager.IDArticoloDaBarcode = Me.chkIDArticoloDaBarcode.Checked

            ' Whether the weighted average cost is computed per size and colour.
            CFGManager.calcolaCMPperTagliaColore = Me.chkCMPperTagliaColore.Checked

            CFGManager.AbilitaStampeBarcode = Me.chkAbilitaStampeBarcode.Checked
            ' The barcode label file is stored as typed next to its enabling flag.
            CFGManager.FileEtichettaBarcode = Me.txtFileStampaBarcode.Text

            ' Enum.Parse accepts a member name or its numeric value. With no selection, CStr
            ' yields an empty string and Enum.Parse throws ArgumentException.
            CFGManager.TipoGestioneArticolo = CType([Enum].Parse(GetType(ArticoliManager.TipoGestione), CStr(Me.cmbTipoGestioneArticolo.SelectedValue)), ArticoliManager.TipoGestione)
            ' The barcode requirement flag comes from its checkbox.
            CFGManager.RichiediBarcode = Me.chkRichiediBarcode.Checked
            ' SelectedValue is passed on as it is; with no selection the property receives
            ' Nothing.
            CFGManager.TipoBarcode = Me.cmbTipoBarcode.SelectedValue

            CFGManager.StagioneCommercialeDaStgArticolo = Me.chkStgCommercialeDaStgArticolo.Checked
            ' Each Disabilita flag is copied straight from its checkbox and read back one for one
            ' on load.
            CFGManager.DisabilitaReparto = Me.chkDisabilitaReparto.Checked
            CFGManager.DisabilitaGruppo = Me.chkDisabilitaGruppo.Checked
            CFGManager.DisabilitaFamiglia = Me.chkDisabilitaFamiglia.Checked
            CFGManager.DisabilitaTipologia = Me.chkDisabilitaTipologia.Checked
            CFGManager.DisabilitaSesso = Me.chkDisabilitaSesso.Checked
            CFGManager.DisabilitaStagione = Me.chkDisabilitaStagione.Checked
            CFGManager.DisabilitaTagliaColore = Me.chkDisabilitaTagliaColore.Checked
            CFGManager.DisabilitaNrViaggioPL = Me.chkDisabilitaViaggio.Checked
            CFGManager.DisabilitaUscitaOrdine = Me.chkDisabilitaUscita.Checked
            CFGManager.DisabilitaModello = Me.chkDisabilitaModello.Checked
            ' The default size and colour codes are stored as typed.
            CFGManager.TagliaDefault = Me.txtTagliaDefault.Text
            CFGManager.ColoreDefault = Me.txtColoreDefault.Text
            CFGManager.MarchioGruppoFamigliaGerarchici = Me.chkCampiGerarchici.Checked

            CFGManager.StagioneCommercialeDaStgArticolo = Me.chkStgCommercialeDaStgArticolo.Checked
            ' The two season prompts for articles are separate flags.
            CFGManager.ChiediStagioneArticoli = Me.chkChiediStagioneArticolo.Checked
            CFGManager.ChiediDettaglioStagioneArticoli = Me.chkChiediDettaglioStagioneArticolo.Checked

            ' Receipt statistics and direct label printing, with the label printer name stored as
            ' typed.
            CFGManager.AbilitaStatisticheScontrino = Me.chkStatisticheScontrino.Checked
            CFGManager.StampaDirettamenteEtichette = Me.chkStampaDirettamenteEtichette.Checked
            CFGManager.StampanteEtichette = Me.txtStampanteEtichette.Text


            ' The points display flag is stored ahead of the euro-per-point conversion, which can
            ' still end the save.
            CFGManager.VisualizzaPunti = Me.chkMostraPunti.Checked
            ' The Decimal conversion uses the current culture's decimal separator. Under an
            ' Italian culture "0,50" gives 0.5, while an empty box throws and ends the save.
            CFGManager.EuroPerPunto = CType(Me.txtEuro_Punto.Text, Decimal)


            ' The Dradetix FTP fields are copied one for one; caricaImpostazioni fills the same
            ' boxes from the same properties.
            CFGManager.SyncDradetixFTPPath = Me.txtSyncDradetixFTPPath.Text
            CFGManager.SyncDradetixFTPFolder = Me.txtSyncDradetixFTPFolder.Text
            CFGManager.SyncDradetixFTPUser = Me.txtSyncDradetixFTPUser.Text
            CFGManager.SyncDradetixFTPPsw = Me.txtSyncDradetixFTPPsw.Text
            CFGManager.SyncDradetixFTPPrefisso = Me.txtSyncDradetixFTPPrefisso.Text
            ' The voucher sync switch and the sync-by-tool switch are stored with the tool's path.
            CFGManager.AbilitaSyncBSDradetix = Me.chkAbilitaSyncBSDradetix.Checked
            CFGManager.SyncDradetixByTool = Me.chkSyncDradetixByTool.Checked
            CFGManager.SyncDradetixByToolPath = Me.txtSyncDradetixByToolPath.Text
            ' Voucher length, discount and maximum purchase for this sync are stored from text.
            CFGManager.LunghezzaMinimaBuoniElverix = Me.txtLenMinBSDradetix.Text
            CFGManager.ScontoBuoniElverix = Me.txtScontoBSDradetix.Text
            CFGManager.MaxAcquistoBuoniElverix = Me.txtAcquistoMaxBSDradetix.Text
            ' The fidelity-card sync settings follow, each field copied as typed.
            CFGManager.AbilitaSyncFCDradetix = Me.chkAbilitaSyncFCDradetix.Checked
            CFGManager.PrefissoFidelityCardBenetton = Me.txtPrefissoFCDradetix.Text
            CFGManager.LunghezzaMinimaFidelityCardElverix = Me.txtLenMinFCDradetix.Text
            CFGManager.SyncFCDradetixFTPPath = Me.txtSyncFCDradetixFTPPath.Text
            CFGManager.SyncFCDradetixFTPFolder = Me.txtSyncFCDradetixFTPFolder.Text
            CFGManager.SyncFCDradetixFTPUser = Me.txtSyncFCDradetixFTPUser.Text
            CFGManager.SyncFCDradetixFTPPsw = Me.txtSyncFCDradetixFTPPsw.Text
            CFGManager.SyncFCDradetixFTPPrefisso = Me.txtSyncFCDradetixFTPPrefisso.Text
            CFGManager.SyncFCDradetixFTP_PRIRIMEXFolder = Me.txtSyncFCDradetixFTPFolder_PRIRIMEX.Text

            ' Invoice prompts and the note printing flag, from their checkboxes.
            CFGManager.ChiediNDocOrigineFattura = Me.chkChiediNDocOrigineFatt.Checked
            CFGManager.ChiediStampaAlSalvaFattura = Me.chkStampaFatturaSalvata.Checked
            CFGManager.StampaNote1InFattura = Me.chkNote1InFattura.Checked

            ' The invoice module switch.
            CFGManager.AbilitaFatture = Me.chkAbilitaFatture.Checked

            ' The old code has to be compared before the assignment below overwrites it. After
            ' that the two are equal and the change can no longer be detected. Any exception
            ' raised in this block is caught here, so it never ends the save.
            If CFGManager.CodiceIVAOmaggi <> Me.txtIVAOmaggi.Text Then
                Try
                    ' For example, changing the code from "X" to "Y" calls creaIVAOmaggio("Y")
                    ' once; saving again with "Y" skips the call, because the stored code already
                    ' matches.
                    Dim iva As New Manager.IvaManager
                    iva.creaIVAOmaggio(Me.txtIVAOmaggi.Text)
                    iva = Nothing
                Catch ex As Exception
                End Try
            End If
            ' Assigned whether or not creaIVAOmaggio succeeded, so the next save sees no change
            ' and does not call it again.
            CFGManager.CodiceIVAOmaggi = Me.txtIVAOmaggi.Text

            CFGManager.SyncSitoWeb = Me.chkSyncSitoWeb.Checked
            ' The web connection string is stored as typed next to the site sync flag.
            CFGManager.cnnWeb = Me.txtCnnWeb.Text

            CFGManager.EstensioneFileFigurini = Me.txtEstensioneFigurini.Text
            CFGManager.PathFileFigurini = Me.txtPathFigurini.Text
            ' The property is assigned first, because the three lines after it read the property,
            ' not the checkbox.
            CFGManager.mostraStampeFigurini = Me.chkStampaFigurini.Checked
            ' Applied straight to the main form, so the three report entries show or hide
            ' without restarting.
            frmDorvoRio.rptStatisticaArticolo.Visible = Manager.CFGManager.mostraStampeFigurini
            frmDorvoRio.rptFiguriniArticoli.Visible = Manager.CFGManager.mostraStampeFigurini
            frmDorvoRio.rptStampaAnagrafiche.Visible = Manager.CFGManager.mostraStampeFigurini

            ' Per-line maximum quantity and price are stored from text.
            CFGManager.MaxQtaRiga = Me.txtMaxQtaRiga.Text
            CFGManager.MaxPrezzoRiga = Me.txtMaxPrezzoRiga.Text


            ' The recordset export flag and its file name.
            CFGManager.EsportaRecorsetStampaInTxt = Me.chkEsportaRecorsetStampaInTxt.Checked
            CFGManager.EsportaRecorsetStampaInTxtNomeFile = Me.txtEsportaRecorsetStampaInTxtNomeFile.Text
            CFGManager.ImportAnagrafica = Me.chkImportAnagrafica.Checked
            ' The import connection string and every import query below are stored verbatim, with
            ' no check of their syntax.
            CFGManager.CnnImportAnagrafica = Me.txtCnnImportAnagrafica.Text
            CFGManager.QryImportArticoli = Me.txtQryImportArticoli.Text
            CFGManager.QryImportTaglie = Me.txtQryImportTaglie.Text
            CFGManager.QryImportColori = Me.txtQryImportColori.Text
            CFGManager.QryImportMarchi = Me.txtQryImportMarchi.Text
            CFGManager.QryImportReparti = Me.txtQryImportReparti.Text
            CFGManager.QryImportSesso = Me.txtQryImportSesso.Text
            CFGManager.QryImportGruppo = Me.txtQryImportGruppo.Text
            CFGManager.QryImportFamiglia = Me.txtQryImportFamiglia.Text
            CFGManager.QryImportFascia = Me.txtQryImportFascia.Text
            CFGManager.QryImportTipologia = Me.txtQryImportTipologia.Text
            CFGManager.QryImportUscita = Me.txtQryImportUscita.Text
            CFGManager.QryImportStagione = Me.txtQryImportStagione.Text
            ' The Excel import connection string, stored as typed.
            CFGManager.CnnImportDaXLS = Me.txtCnnImportDaXLS.Text

            ' Items are split on commas with no trimming. "A, B" yields "A" and " B", and
            ' "A,,B" yields an empty middle item.
            CFGManager.ChiediNoteArticoli = Split(Me.edArticoliGenerici.Text, ",").ToList

            ' The privacy text is stored as typed.
            CFGManager.DicituraPrivacy = Me.txtPrivacy.Text

            ' The closing line of fiscal receipts and the opening line of non-fiscal ones each
            ' have a flag and a text.
            CFGManager.StampaStringaFinaleScontrinoFiscale = Me.chkStampaStringaFinaleScontrinoFiscale.Checked
            CFGManager.StringaFinaleScontrinoFiscale = Me.txtStringaFinaleScontrinoFiscale.Text

            CFGManager.StampaStringaInizialeScontrinoNonFiscale = Me.chkStampaStringaInizialeScontrinoNonFiscale.Checked
            CFGManager.StringaInizialeScontrinoNonFiscale = Me.txtStringaInizialeScontrinoNonFiscale.Text

            ' IsNumeric guards these two lengths. Non-numeric text leaves the stored length
            ' unchanged, unlike the TryParse calls further down, which overwrite with 0.
            If IsNumeric(txtLarghezzaStringaFinaleScontrinoFiscale.Text) Then
                CFGManager.LunghezzaStringaFinaleScontrinoFiscale = txtLarghezzaStringaFinaleScontrinoFiscale.Text
            End If
            If IsNumeric(Me.txtLunghezzaStringaInizialeScontrinoNonFiscale.Text) Then
                CFGManager.LunghezzaStringaInizialeScontrinoNonFiscale = Me.txtLunghezzaStringaInizialeScontrinoNonFiscale.Text
            End If

            ' The touch interface flag.
            CFGManager.InterfacciaTouch = Me.chkInterfacciaTouch.Checked

            CFGManager.NumeroContatoreBollaProgressivoInclusiEliminati = Me.chkNumeroContatoreBollaProgressivoInclusiEliminati.Checked
            ' Flags for the delivery-note counter, server-only discounts and simple till
            ' processing.
            CFGManager.AbilitaScontoSoloDaServer = Me.chkAbilitaScontoSoloDaServer.Checked
            CFGManager.ElaborazioneCassaSemplice = Me.chkElaborazioneCassaSemplice.Checked

            ' The web site login and address are stored as typed whether or not the site is
            ' enabled.
            CFGManager.AbilitaSitoWeb = Me.chkAbilitaSitoWeb.Checked
            CFGManager.UserNameSitoWeb = Me.txtUserNameSitoWeb.Text
            CFGManager.PasswordSitoWeb = Me.txtPasswordSitoWeb.Text
            CFGManager.IndirizzoSitoWeb = Me.txtIndirizzoSitoWeb.Text

            '02/06/2012 DOPPIA CASSA
            If optCassaESCPOS.Checked Then CFGManager.Tipologia2Cassa = 3
            ' The options are tested in sequence, so if more than one is checked the last
            ' matching test wins: EpsonPosNet (1) beats Axon (2), which beats ESC/POS (3). If
            ' none is checked, Tipologia2Cassa keeps its previous value.
            If opt2CassaAxon.Checked Then CFGManager.Tipologia2Cassa = 2
            If opt2CassaEpsonPosNet.Checked Then CFGManager.Tipologia2Cassa = 1

            ' The second till's serial settings are stored from free text, unlike the main till's,
            ' which come from combos.
            CFGManager.Cassa2Seriale = txt2CassaSeriale.Text
            CFGManager.Cassa2BaudRate = txt2CassaBaudRate.Text
            CFGManager.Cassa2BitStop = txt2CassaBitStop.Text
            CFGManager.Cassa2DataBit = txt2CassaDataBit.Text
            CFGManager.Cassa2Parita = txt2CassaParita.Text

            ' The standalone till display flag and its serial port.
            CFGManager.DisplayCassaAutonomo = chkDisplayCassaAutonomo.Checked
            CFGManager.SerialePerDisplayCassaAutonomo = txtSerialePerDisplayCassaAutonomo.Text

            ' The two default lines for the customer display.
            CFGManager.MessaggioVideoDefaultRiga1 = txtMessaggioVisdeoDefaultRiga1.Text
            CFGManager.MessaggioVideoDefaultRiga2 = txtMessaggioVisdeoDefaultRiga2.Text

            ' The warning flag for articles out of season.
            CFGManager.SegnalaArticoliNonInStagione = Me.chkSegnalaArticoliNonInStagione.Checked

            ' Order and PL pre-processing flags, with the PL pre-processing text.
            CFGManager.AbilitaPreElaborazioneOrdini = Me.chkAbilitaPreElaborazioneOrdini.Checked
            CFGManager.AbilitaPreElaborazionePL = Me.chkAbilitaPreElaborazionePL.Checked
            CFGManager.PreElaborazionePL = Me.txtPreElaborazionePL.Text

            ' Whether disabled shops appear in reports.
            CFGManager.VisualizzaNegoziDisabilitatiNelleStampe = Me.chkVisualizzaNegoziDisabilitatiNelleStampe.Checked

            ' The graphic barcode label file, stored as typed.
            CFGManager.FileEtichettaBarcodeGrafico = Me.txtFileEtichettaBarcodeGrafico.Text

            'GESTIONE COMMAND PRE IMPORT (POSTDISABILITATO)

            CFGManager.EseguiCommandPreImport = Me.chkEseguiCommandPreImport.Checked
            ' The command is stored whatever the state of the checkbox above it.
            CFGManager.CommandPreImport = Me.txtCommandPreImport.Text

            'GESTIONE SQL PER STAGIONI E MARCHI 
            CFGManager.SqlPerStagioniImportArticolo = Me.txtSqlPerStagioniImportArticolo.Text
            ' The SQL texts for seasons and brands in article import are stored verbatim.
            CFGManager.SqlPerMarchiImportArticolo = Me.txtSqlPerMarchiImportArticolo.Text


            ' Import file name prompt, the text to replace in the file name, and the brand/season
            ' filter.
            CFGManager.ChiediNomeFileImport = Me.chkChiediNomeFileImport.Checked
            CFGManager.StringaDaSostituireImportNomeFile = Me.txtStringaDASostituireImportNomeFile.Text
            CFGManager.FiltraDatiImportPerMarchioStagione = Me.chkFiltraDatiImportPerMArchioStagione.Checked

            CFGManager.ImportaTabelleDopoAnagrafica = Me.chkImportaTabelleDopoAnagrafica.Checked
            ' The batch flag and its command are separate settings; the command is kept even when
            ' the flag is off.
            CFGManager.EseguiComandoBatchDopoImportazione = Me.chkEseguiComandoBatchDopoImportazione.Checked

            CFGManager.ComandoBatchDopoImportazione = Me.txtEseguiComandoBatchDopoImportazione.Text

            ' Whether master data are imported before the barcode file.
            CFGManager.ImportaAnagraficaPrimaDiFileBarcode = Me.chkImportaAnagraficaPrimaDiFileBarcode.Checked


            ' Maximum lengths of size and colour codes, stored from text.
            CFGManager.LunghezzaMaxTG = Me.txtLunghezzaMaxTg.Text
            CFGManager.LunghezzaMaxCOL = Me.txtLunghezzaMaxCOL.Text


            ' Whether the group is used as the department.
            CFGManager.UsaGruppoComeReparto = Me.chkUsaGruppoComeReparto.Checked

            ' The logo file path, stored as typed.
            CFGManager.FileLogo = Me.txtPathLogo.Text


            ' The stock web server address, its switch, maximum response size and opening timeout.
            CFGManager.ServerWebGiacenze = Me.txtServerWebGiacenze.Text
            CFGManager.UsaServerWebGiacenze = Me.chkUsaServerWebGiacenze.Checked
            CFGManager.ServerWebDimensioneMassimoperRisposta = Me.txtServerWebDimensioneMassimoperRisposta.Text
            CFGManager.ServerWebTimeoutAperturaSecondi = Me.txtServerWebTimeoutAperturaSecondi.Text

            ' The document-saving web server and its credentials, stored as typed.
            CFGManager.ServerWebSalvaDocumenti = Me.txtServerWebSalvaDocumenti.Text
            CFGManager.UsaServerWebSalvaDocumenti = Me.chkUsaServerWebSalvaDocumenti.Checked
            CFGManager.UsernameWebSalvaDocumenti = Me.txtUsernameWebSalvaDocumenti.Text
            CFGManager.PasswordWebSalvaDocumenti = Me.txtPasswordWebSalvaDocumenti.Text
            CFGManager.DominioWebSalvaDocumenti = Me.txtDominioWebSalvaDocumenti.Text

            ' Label text length and centring.
            CFGManager.LunghezzaTestoEtichettaCodiceArticolo = Me.txtLunghezzaTestoEtichettaCodiceArticolo.Text
            CFGManager.CentraTestoEtichetta = Me.chkCentraTestoEtichetta.Checked

            ' The return-date flag and its text, from the Sostituzione controls.
            CFGManager.StampaDataDiRestituzione = Me.chkStampaDataDiSostituzione.Checked
            CFGManager.TestoDataDiRestituzione = Me.txtTestoDataDiSostituzione.Text

            ' The maximum number of lines at the end of a receipt.
            CFGManager.NumeroMassimoRigheFineScontrino = Me.txtNumeroMassimoRigheFineScontrino.Text

            ' The retry flag for unsent receipts.
            CFGManager.TentaDiInviareScontriniNonSpediti = Me.chkTentaDiInviareScontriniNonSpediti.Checked
            ' SelectedValue.ToString throws NullReferenceException when nothing is selected,
            ' which sends the save to the error handler.
            CFGManager.MinutiAttesaInvioScontriniNoninInviati = Me.cmbMinutiAttesaInvioScontriniNoninInviati.SelectedValue.ToString
            ' Whether cost is hidden on a client.
            CFGManager.NascondiCostoSeClient = Me.chkNascondiCostoSeClient.Checked

            ' Integer.TryParse writes 0 when parsing fails, and VB copies that result back
            ' into a property passed ByRef. Text such as "abc" or an empty box therefore sets
            ' each of these three reset characters to 0 instead of keeping the old value.
            Integer.TryParse(Me.txtCarattereResetVideo1.Text, CFGManager.CarattereResetVideo1)
            Integer.TryParse(Me.txtCarattereResetVideo2.Text, CFGManager.CarattereResetVideo2)
            Integer.TryParse(Me.txtCarattereResetVideo3.Text, CFGManager.CarattereResetVideo3)

            ' Flags for the season prompt in packing-list import, courtesy receipt items, article
            ' promotions and the supplier filter.
            CFGManager.ChiediStagioneInImportFileDiPackingListPerAnagrafica = Me.chkChiediStagioneInImportFileDiPackingListPerAnagrafica.Checked
            CFGManager.ScegliElementiInScontrinoDiCortesia = Me.chkScegliElementiInScontrinoDiCortesia.Checked
            CFGManager.ScegliSempreTuttiElementiInScontrinoDiCortesia = Me.chkScegliSempreTuttiElementiInScontrinoDiCortesia.Checked
            CFGManager.AbilitaPromoArticolo = Me.chkAbilitaPromoArticolo.Checked
            CFGManager.DisabilitaFornitore = Me.chkDisabilitaFiltroFornitore.Checked

            ' The till's LAN address and port are stored as typed, next to the flag that selects
            ' the LAN connection.
            CFGManager.CassaCollegataInLan = Me.chkCassaCollegataInLan.Checked
            CFGManager.CassaIP = Me.txtCassaIP.Text
            CFGManager.CassaIPPorta = Me.txtCassaIPPorta.Text

            ' Whether till operations are shown.
            CFGManager.VisualizzaOperazioniCassa = Me.chkVisualizzaOperazioniCassa.Checked

            ' The database service check, with the service name and the wait in seconds.
            CFGManager.ControllaServizioDatabase = Me.chkControllaServizioDatabase.Checked

            CFGManager.ControllaServizioDatabaseNomeServizio = Me.txtControllaServizioDatabaseNomeServizio.Text
            CFGManager.ControllaServizioDatabaseSecondiDiAttesa = Me.txtControllaServizioDatabaseSecondiDiAttesa.Text

            ' Till send-without-check and integrated display flags.
            CFGManager.CassaInvioSenzaControllo = chkCassaInvioSenzaControllo.Checked
            CFGManager.DisplayCassaIntegrato = chkDisplayCassaIntegrato.Checked

            ' This runs after the settings above are assigned, so if
            ' initCmdSelezionaBarcodeCommandText reads CFGManager it sees their new values.
            ' Settings assigned further down are not yet updated when it runs.
            frmDorvoRio.cmdSelezionaBarcode.CommandText = frmDorvoRio.initCmdSelezionaBarcodeCommandText()

            ' The two-character year check for fiscal dates.
            CFGManager.ControlloAnnoDataFiscale2Caratteri = chkControlloAnnoDataFiscale2Caratteri.Checked

            ' The label separator flag and its two files.
            CFGManager.StampaEtichettaSeparatore = chkStampaEtichetteSeparatore.Checked
            CFGManager.FileSeparatoreEtichettaBarcode = Me.txtFileSeparatoreEtichettaBarcode.Text
            CFGManager.FileSeparatoreEtichettaBarcodeGrafico = txtFileSeparatoreEtichettaBarcodeGrafico.Text

            ' The extra percentage for labels and its value.
            CFGManager.StampaEtichetteAggiungiPercentuale = chkStampaEtichetteAggiungiPercentuale.Checked
            CFGManager.StampaEtichettePercentuale = Me.txtStampaEtichettePercentuale.Text

            ' Inventory export flags and path.
            CFGManager.EsportaFileInventario = chkEsportaFileInventario.Checked
            CFGManager.EsportaFileInventarioChiedi = chkEsportaFileInventarioChiedi.Checked
            CFGManager.EsportaFileInventarioPath = txtEsportaFileInventarioPath.Text

            ' Automatic inventory import flags and path.
            CFGManager.ImportFileInventarioAutomatico = chkImportFileInventarioAutomatico.Checked
            CFGManager.ImportFileInventarioAutomaticoUsaNelleBolle = chkImportFileInventarioAutomaticoUsaNelleBolle.Checked
            CFGManager.ImportFileInventarioAutomaticoPath = txtImportFileInventarioAutomaticoPath.Text

            ' Automatic order numbering.
            CFGManager.OrdineCreaProgressivoAutomatico = chkOrdineCreaProgressivoAutomatico.Checked

            ' Epson till options, one flag each.
            CFGManager.CassaEpsonChiudiScontrinoConcomando = chkCassaEpsonChiudiScontrinoConcomando.Checked

            CFGManager.CassaEpsonApricon88 = chkCassaEpsonApricon88.Checked
            CFGManager.CassaEpsonApricon85 = chkCassaEpsonApricon85.Checked
            CFGManager.CassaEpsonNonControllareRisposta = chkCassaEpsonNonControllareRisposta.Checked

            ' The Fasy discount format flag.
            CFGManager.CassaFasyScontiSenzaSeparatoreDecimale = chkCassaFasyScontiSenzaSeparatoreDecimale.Checked

            ' PL import options.
            CFGManager.ImportFileTXTPLValorizzaBarcodeVuoti = chkImportFileTXTPLValorizzaBarcodeVuoti.Checked
            CFGManager.ImportPLComeOutlet = chkImportPLComeOutlet.Checked

            ' SelectedValue is passed on as it is; with no colour selected the property receives
            ' Nothing.
            CFGManager.ColoreFinestre = Me.cmbColoreFinestre.SelectedValue


            ' Read from the editor's Value, so no text conversion is involved.
            CFGManager.OutletValoreScontoDefaultCreazioneDoc = Me.txtOutletValoreScontoDefaultCreazioneDoc.Value

            ' Outlet label file and second-label separator, each with its own enabling flag.
            CFGManager.AbilitaFileEtichettaOutlet = chkAbilitaFileEtichettaOutlet.Checked
            CFGManager.FileEtichettaOutlet = txtFileEtichettaOutlet.Text
            CFGManager.AbilitaFileSeparatoreSecondaEtichetta = chkAbilitaFileSeparatoreSecondaEtichetta.Checked
            CFGManager.FileSeparatoreSecondaEtichetta = txtFileSeparatoreSecondaEtichetta.Text

            ' Duplicate warning for descriptive variants.
            CFGManager.DesVarSegnalazioneDoppia = Me.chkDesVarSegnalazioneDoppia.Checked

            ' The mail recipient, stored as typed.
            CFGManager.RecapitoMail = Me.txtIndirizzoMail.Text

            ' SMTP server address; the port after it follows the TryParse rule.
            CFGManager.SmtpAddress = Me.txtSmtpAddress.Text
            ' The port follows the same copy-back rule: "25a" or an empty box stores port 0.
            Integer.TryParse(Me.txtSmtpPort.Text, CFGManager.SmtpPort)
            ' SSL flag and SMTP credentials, stored as typed.
            CFGManager.SmtpSSLEnable = Me.chkSSLEnable.Checked
            CFGManager.SmtpUser = Me.txtSmtpUser.Text
            CFGManager.SmtpPassword = Me.txtSmtpPassword.Text

            ' The three recipients for delivery-note mails are independent flags.
            CFGManager.InviaMailBollaClienteDestinatario = Me.chkInviaMailAlClienteDestinatario.Checked
            CFGManager.InviaMailBollaNegozioDestinatario = Me.chkInviaMailAlNegozioDestinatario.Checked
            CFGManager.InviaMailBollaNegozioMittente = Me.chkInviaMailAlNegozioMittente.Checked

            ' Subject and body of the delivery-note mail.
            CFGManager.OggettoMailBolla = Me.txtOggettoMailBolla.Text
            CFGManager.CorpoMailBolla = Me.txtCorpoMailBolla.Text

            ' The PL import mail flag, subject and body.
            CFGManager.InviaMailPL = Me.chkInviaMailAlImportPL.Checked
            CFGManager.OggettoMailPL = Me.txtOggettoMailPL.Text
            CFGManager.CorpoMailPL = Me.txtCorpoMailPL.Text

            ' PL load filter for price lists with price and cost not zero.
            CFGManager.PLCaricaSoloListinoConPrezzoECostoNoZero = Me.chkPLCaricaSoloListinoConPrezzoECostoNoZero.Checked

            ' SelectedValue is passed on as it is, Nothing when no encryption type is selected.
            CFGManager.SMTPTipoCrittografia = Me.cmbSMTPSSL.SelectedValue

            ' EDIPOS ENQ options and label duplication per quantity.
            CFGManager.EdiposChiediENQSoloInizio = Me.chkEdiposChiediENQSoloInizio.Checked
            CFGManager.EdiposDisattivaENQ = Me.chkEdiposDisattivaENQ.Checked
            CFGManager.StampaEtichetteDuplicaRigaPerQuantita = Me.chkStampaEtichetteDuplicaRigaPerQuantita.Checked

            ' Receipt maximum amount, brand check, shared barcode and courtesy-receipt reversal
            ' flags.
            CFGManager.ScontriniImportoMassimo = Me.txtScontriniImportoMassimo.Text
            CFGManager.ScontriniControllaMarchio = Me.chkScontriniControllaMarchio.Checked
            CFGManager.BarcodeAssociatoAPiuArticoli = Me.chkBarcodeAssociatoAPiuArticoli.Checked
            CFGManager.StornaRigheDaScontrinoDiCortesia = Me.chkStornaRigheDaScontrinoDiCortesia.Checked
            CFGManager.StampaBarcodeOrdinamentoPerRiga = Me.chkStampaBarcodeOrdinamentoPerRiga.Checked

            ' The RT mode flag.
            CFGManager.CassaModalitaRT = Me.chkCassaModalitaRT.Checked

            ' The on-screen keyboard program, stored as typed.
            CFGManager.ProgrammaTastieraAVideo = Me.txtProgrammaTastieraAVideo.Text

            ' Pre-bill printing for delivery notes and its code.
            CFGManager.BolleStampaPreConto = Me.chkBolleStampaPreConto.Checked
            CFGManager.BolleStampaCodicePreConto = Me.txtBolleStampaCodicePreConto.Text

            ' The till's fiscal serial number and receipt file name, stored as typed.
            CFGManager.CassaMatricolaFiscale = Me.txtMatricolaCassa.Text
            CFGManager.CassaNomeFileScontrino = Me.txtCassaNomeFileScontrino.Text

            ' RCH options, one flag each.
            CFGManager.RCHIntestaFileScontrino = Me.chkRCHIntestaFileScontrino.Checked
            CFGManager.RCHLanconAck = Me.chkRCHLanConAck.Checked
            CFGManager.RCHUsaMultidriver = Me.chkRCHUsaMultidriver.Checked

            ' The return timeout coefficient, stored from text.
            CFGManager.CoefficenteTimeoutReso = Me.txtCoefficenteTimeoutReso.Text

            ' The EDIPOS closing-totals flag.
            CFGManager.EDIPOSNonChiedereTotaliInChiusura = Me.chkEDIPOSNonChiedereTotaliInChiusura.Checked

            CFGManager.KitAbilita = Me.chkKitAbilita.Checked

            CFGManager.ColoraGiacenza = Me.chkColoraGiacenza.Checked

            ' Price band change flag.
            CFGManager.AbilitaCambioFasciaPrezzo = Me.chkAbilitaCambioFasciaPrezzo.Checked

            ' Receipt barcode flag and its prefix.
            CFGManager.UsaBarcodeScontrino = Me.chkUsaBarcodeScontrino.Checked
            CFGManager.PrefissoBarcodeScontrino = Me.txtPrefissoBarcodeScontrino.Text

            ' Stores the combo's displayed text, not its SelectedValue.
            CFGManager.CambioPrezzoSyncCampo = Me.cmbCambioPrezzoSync.Text
            ' Paired with the field name just above; the flag is stored whatever the field text
            ' is.
            CFGManager.CambioPrezzoSyncAbilitato = Me.chkCambioPrezzoSync.Checked

            ' Return price check by article ID.
            CFGManager.ControllaPrezzoResoRtConIDArticolo = Me.chkControllaPrezzoResoRtConIDArticolo.Checked

            ' Olivetti subtotal and payment flags.
            CFGManager.CassaOlivettiSubtotale1028 = Me.chkCassaOlivettiSubtotale1028.Checked

            CFGManager.OlivettiPagamentoGestionale = Me.chkOlivettiPagamentoGestionale.Checked

            ' RCH ack confirmation and forced cash closing.
            CFGManager.RCHConfermaRispostaAck = Me.chkRCHConfermaRispostaAck.Checked
            CFGManager.RCHForzaChiusuraTotaleContante = Me.chkRCHForzaChiusuraTotaleContante.Checked

            ' The long-operation timeout coefficient, stored from text.
            CFGManager.CoefficenteTimeoutOperazioniLunghe = Me.txtCoefficenteTimeoutOperazioniLunghe.Text

            ' Client post-processing flag and its file.
            CFGManager.PostElaboraClient = Me.chkPostElaboraClient.Checked
            CFGManager.PostElaboraClientFile = Me.txtPostElaboraClientFile.Text

            ' Whether the whole article master data are always exported.
            CFGManager.EsportaSempreTuttaAnagraficaArticolo = chkEsportaSempreTuttaAnagraficaArticolo.Checked

            ' The touch flag.
            CFGManager.TouchAbilitato = Me.chkTouchAbilitato.Checked

            ' Adjustment import flag and its two queries, stored verbatim.
            CFGManager.ImportRettificheAbilita = Me.chkImportRettificheAbilita.Checked
            CFGManager.ImportRettificheQryRighe = Me.txtImportRettificheQryRighe.Text
            CFGManager.ImportRettificheQryTestata = Me.txtImportRettificheQryTestata.Text

            ' Price-from-list flags.
            CFGManager.GetPrezzoDaListino = Me.chkGetPrezzoDaListino.Checked
            CFGManager.GetPrezzoAnagraficaDaListino = Me.chkGetPrezzoAnagraficaDaListino.Checked

            ' Labels for changed prices.
            CFGManager.StampaEtichettePrezziModificati = Me.chkStampaEtichettePrezziModificati.Checked

            ' Label description split and its maximum characters.
            CFGManager.DividiDescrEtichettaMax4 = Me.chkDividiDescrEtichettaMax4.Checked
            CFGManager.DividiDescrEtichettaCaratteriMax = Me.txtDividiDescrEtichettaCaratteriMax.Text

            ' The scale flag.
            CFGManager.BilanciaAttiva = Me.chkBilanciaAttiva.Checked

            ' Thermal printer job flag and printer name.
            CFGManager.TERMICAStampaCommessa = Me.chkTermicaStampaCommessa.Checked
            CFGManager.TERMICANomeStampante = Me.txtTermicaNomeStampante.Text

            ' Table saving on receipts, its path and the touch start-up options.
            CFGManager.ScontriniSalvaTavoli = Me.chkScontriniSalvaTavoli.Checked
            CFGManager.ScontriniPathTavoli = Me.txtScontriniPathTavoli.Text
            CFGManager.ScontriniApriTouchAllAvvio = Me.chkScontriniApriTouchAllAvvio.Checked
            CFGManager.ScontriniInizializzaTavoliSeVuoti = Me.chkScontriniInizializzaTavoliSeVuoti.Checked

            ' Whether fiscal printing may be disabled.
            CFGManager.PermettiDisabilitazioneStampaFiscale = Me.chkPermettiDisabilitazioneStampaFiscale.Checked

            ' Whether the analysis report is shown.
            CFGManager.MostraStampaAnalisi = Me.chkMostraStampaAnalisi.Checked

            ' Convert.ToInt32 accepts only whole numbers. "10,5" or an empty box throws
            ' FormatException, and every setting after this point is left as it was.
            CFGManager.ScontoMassimoInterfaccia = Convert.ToInt32(Me.txtScontoMassimo.Text)

            ' EDIPOS over TCP.
            CFGManager.EdiposViaTCP = chkEdiposViaTCP.Checked

            ' The till's VAT department and payment numbers are stored from text; these are the
            ' last values assigned before the success message.
            CFGManager.CASSAReparoIva22 = txtCASSARepartoIva22.Text
            CFGManager.CASSANumeroPagamentoElettronico = txtCASSANumeroPagamentoElettronico.Text
            CFGManager.CASSANumeroPagamentoContante = txtCASSANumeroPagamentoContante.Text

            ' Reached only when every step above succeeded. The form closes after the message
            ' call returns.
            Cursor.Current = Cursors.Default
            ' Shown only after every file and property above was written.
            frmMsgBox.MostraMessaggio("Impostazioni salvate con successo!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Me.Close()

        Catch ex As Exception
            ' Steps completed before the failure are not undone. Saved files and properties
            ' already assigned keep their new values. Close is not called on this path, so the
            ' form stays open after caricaImpostazioni runs.
            MyLog.SystemError("ImpostazioniServer", "Errore nel salvataggio delle impostazioni", ex)
            ' The cursor is reset before the message, so the dialog does not appear with the wait
            ' cursor.
            Cursor.Current = Cursors.Default
            ' Only ex.Message is shown; the full exception is passed to MyLog.SystemError just
            ' before.
            frmMsgBox.MostraMessaggio("Errore nella scrittura dei parametri: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            ' Reloading replaces everything typed with what is now stored, so the form shows how
            ' far the failed save got: values assigned before the failing step appear with their
            ' new content, the rest revert. If the reload itself fails, it shows its own message
            ' too.
            caricaImpostazioni()
        End Try

    End Sub

    ''' <summary>
    ''' Fills every control from the stores UiConferma_Click writes to, in the same order: the
    ''' main config file's connection string, the system and user log4net files (connection
    ''' string, and each appender checkbox ticked when root holds its appender-ref), then the
    ''' CFGManager properties. A failure is logged and shown; the controls filled so far keep
    ''' their values.
    ''' </summary>
    Private Sub caricaImpostazioni()

        ' The load follows the save step for step and in the same order, so a new setting needs a
        ' matching line in both methods.
        Try

            ' The cursor is reset at the end of the Try and again in the handler.
            Cursor.Current = Cursors.WaitCursor

            'PART 1, I PARAMETRI DI AVVIO
            Dim cfgDOC As New XmlDocument
            ' Read from the same relative path the save writes, so both depend on the working
            ' directory in the same way.
            cfgDOC.Load(".\DorvoRio.exe.config")

            Dim cfgCnnNode As XmlNode = cfgDOC.SelectSingleNode("configuration/connectionStrings/add[@name='DorvoRio.My.MySettings.cnnDbNegozi']")
            ' A missing entry stops the load here, before any control is filled, so every field
            ' keeps what it showed before.
            If cfgCnnNode Is Nothing Then
                Throw New Exception("Stringa di connessione mancante")
            End If
            ' As in the save, an add element without a connectionString attribute makes Attributes
            ' return Nothing and this line throws.
            Me.txtCnnPrincipale.Text = cfgCnnNode.Attributes("connectionString").Value

            cfgDOC.Load(".\ConfigurationFiles\SystemLog4Net.config")
            ' The same query the save uses to find the system log's connection string.
            cfgCnnNode = cfgDOC.SelectSingleNode("configuration/log4net/appender[@name='MSSQLAppender']/connectionString")
            If cfgCnnNode Is Nothing Then
                Throw New Exception("Stringa di connessione mancante")
            End If
            ' A connectionString element without a value attribute makes this line throw and the
            ' load stop.
            Me.txtCnnSysLog.Text = cfgCnnNode.Attributes("value").Value
            ' Each checkbox is ticked exactly when root holds the matching reference, the same
            ' test the save makes before adding or removing one, so saving without touching these
            ' boxes leaves the references as they are.
            Me.chkSysSQL.Checked = cfgDOC.SelectSingleNode("configuration/log4net/root/appender-ref[@ref='MSSQLAppender']") IsNot Nothing
            Me.chkSysMDB.Checked = cfgDOC.SelectSingleNode("configuration/log4net/root/appender-ref[@ref='AccessAppender']") IsNot Nothing
            Me.chkSYSFile.Checked = cfgDOC.SelectSingleNode("configuration/log4net/root/appender-ref[@ref='RollingFile']") IsNot Nothing

            ' The user file is loaded into the same document object, replacing the system file's
            ' content read above.
            cfgDOC.Load(".\ConfigurationFiles\UserLog4Net.config")
            cfgCnnNode = cfgDOC.SelectSingleNode("configuration/log4net/appender[@name='MSSQLAppender']/connectionString")
            If cfgCnnNode Is Nothing Then
                Throw New Exception("Stringa di connessione mancante")
            End If
            ' The user log's string is shown even when its SQL target is off, because the save
            ' keeps it in either case.
            Me.txtCnnUserLog.Text = cfgCnnNode.Attributes("value").Value
            ' The user checkboxes reflect the user file only, independently of the system ones.
            Me.chkUserSQL.Checked = cfgDOC.SelectSingleNode("configuration/log4net/root/appender-ref[@ref='MSSQLAppender']") IsNot Nothing
            Me.chkUserMDB.Checked = cfgDOC.SelectSingleNode("configuration/log4net/root/appender-ref[@ref='AccessAppender']") IsNot Nothing
            Me.chkUserFile.Checked = cfgDOC.SelectSingleNode("configuration/log4net/root/appender-ref[@ref='RollingFile']") IsNot Nothing


            'PART 2,I PARAMETRI DI CONFIGURAZIONE
            Me.cmbModalita.SelectedValue = CFGManager.Modalita
            ' From here CFGManager values are copied into the controls in the same order the save
            ' assigns them, so the two methods can be compared line by line.
            txtTipoDB.Text = CFGManager.TipoDB
            Me.txtCodiceCliente.Text = CFGManager.CodiceClienteWeb
            Me.txtIDNegozio.Text = CFGManager.IDNegozio
            Me.chkDefaultUser.Checked = CFGManager.DefaultUser

            Me.txtFilesSRCPath.Text = CFGManager.FilesSrcPath
            Me.txtFilesDESTPath.Text = CFGManager.FilesDestPath
            Me.txtFTPPath.Text = CFGManager.FTPPath
            Me.txtFTPPassword.Text = CFGManager.FTPPassword

            ' Numeric properties are assigned to Text through VB's implicit conversion to String.
            Me.txtLunghezzaMinBarcode.Text = CFGManager.LunghezzaMinBarcode
            Me.txtLunghezzaMaxBarcode.Text = CFGManager.LunghezzaMaxBarcode
            Me.txtLunghezzaMinArticolo.Text = CFGManager.LunghezzaMinCodiceArticolo
            Me.txtLunghezzaMaxArticolo.Text = CFGManager.LunghezzaMaxCodiceArticolo
            Me.chkBarcodeEAN.Checked = CFGManager.BarcodeEAN

            Me.chkViewSystemLog.Checked = CFGManager.ViewSystemLog
            ' The default register is shown as free text here, whatever the mode.
            Me.txtCassaPredefinita.Text = CFGManager.CassaPredefinita
            ' The current season is shown as stored, for example "AB2024", in one box instead of
            ' the code and year split used by frmImpostazioni.
            Me.txtStagioneCorrente.Text = CFGManager.StagioneCorrente
            Me.txtOperatorePredefinito.Text = CFGManager.OperatorePredefinito

            Me.txtSconto1.Text = CFGManager.Sconto1
            Me.txtSconto2.Text = CFGManager.Sconto2
            Me.txtSconto3.Text = CFGManager.Sconto3

            Me.txtGiorniRicercaResi.Text = CFGManager.GiorniRicercaResi
            Me.txtFasciaPrezzo.Text = CFGManager.FasciaPrezzo

            Me.txtDecimaliInPrezzo.Text = CFGManager.DecimaliInPrezzo
            Me.txtDecimaliInTotale.Text = CFGManager.DecimaliInPrezzoTotale
            Me.txtSogliaAvvisoGiacenza.Text = CFGManager.SogliaAvvisoGiacenza
            Me.txtSoglia2AvvisoGiacenza.Text = CFGManager.Soglia2AvvisoGiacenza
            Me.txtIVA.Text = CFGManager.IVA

            ' Truncation flags for unit price and total, read back one for one.
            Me.chkTroncaDecimaliPrezzo.Checked = CFGManager.TroncaDecimali
            Me.chkTroncaDecimaliTotale.Checked = CFGManager.TroncaDecimaliPrezzoTotale
            Me.chkEmettiScontrinoFiscale.Checked = CFGManager.EmettiScontrinoFiscale
            Me.chkChiediImporto.Checked = CFGManager.ChiediImporto
            Me.chkSuddividiImporto.Checked = CFGManager.SuddividiImportoPagamento
            Me.chkPagamentoPOS.Checked = CFGManager.TipoPagamentoPOS
            Me.chkPagamentoCARTA.Checked = CFGManager.TipoPagamentoCARTA
            Me.chkPagamentoASSEGNO.Checked = CFGManager.TipoPagamentoASSEGNO
            Me.chkPagamentoALTRO.Checked = CFGManager.TipoPagamentoALTRO
            Me.chkMessaggiDebugCassa.Checked = CFGManager.MessaggiDebugCassa

            Me.chkChiediDatiPagamento.Checked = CFGManager.ChiediDatiPagamento
            Me.chkChiediOperatore.Checked = CFGManager.ChiediOperatore
            Me.chkGestioneOperatoreInRiga.Checked = CFGManager.GestioneOperatorePerRigaVendita

            Me.chkLeggiDatiDaCassa.Checked = CFGManager.LeggiDatiDaCassa
            Me.txtCassaOlivettiLineeOutput.Text = CFGManager.CassaOlivettiLineeOutput
            Me.chkMostraCodiceCard.Checked = CFGManager.AbilitaCardNegozio

            Me.chkBuoniSconto.Checked = CFGManager.AbilitaBuoniNegozio
            Me.txtLenMinBS.Text = CFGManager.LunghezzaMinimaBuoniNegozio
            Me.txtScontoBS.Text = CFGManager.ScontoBuoniNegozio
            Me.txtAcquistoMaxBS.Text = CFGManager.MaxAcquistoBuoniNegozio
            Me.chkMultiScontrini.Checked = CFGManager.Multiscontrini

            Me.chkBeepSuRichiestaPrezzo.Checked = CFGManager.BeepSuRichiestaPrezzo
            Me.chkBeepSuRichiestaTagliaColore.Checked = CFGManager.BeepSuRichiestaTagliaColore
            Me.chkStagioneNonCorrente.Checked = CFGManager.AvvisaStagioneNonCorrente

            Me.chkChiediStagionePL.Checked = CFGManager.ChiediStagionePL
            Me.chkModificaArticoloDaOrdine.Checked = CFGManager.ModificaArticoliDaOrdine

            Me.chkDeduzioniConSconti.Checked = CFGManager.DeduzioniConSconti

            Me.checkPLDaCaricare.Checked = CFGManager.ControllaPLDaCaricare

            Me.chkChiediStagioneTR.Checked = CFGManager.ChiediStagioneTR

            Me.chkRaggruppaBolle.Checked = CFGManager.RaggruppaBolle
            ' optPrezzo is set explicitly to the opposite value, so the group always shows one of
            ' the two options; the save reads only optCosto.
            Me.optCosto.Checked = CFGManager.ScaricaBollaAlCosto
            Me.optPrezzo.Checked = Not CFGManager.ScaricaBollaAlCosto

            Me.chkAbilitaBolleToPL.Checked = CFGManager.AbilitaBolleToPL
            Me.chkCreaPLdaBolla.Checked = CFGManager.CreaPLdaBolla
            Me.chkChiediPathBolleToPL.Checked = CFGManager.ChiediPathBolleToPL
            Me.chkStampaBollaSalvata.Checked = CFGManager.ChiediStampaAlSalvaBolla
            ' A Nothing value compares as empty text in VB, so a missing setting also selects the
            ' taglia/colore option.
            If CFGManager.DettaglioStampaBolle = "Articolo" Then
                Me.optStampaArticolo.Checked = True
            Else
                Me.optStampaTagliaColore.Checked = True
            End If
            ' If the stored order matches no item, the save later stores Nothing for it.
            Me.cmbOrdinamento.SelectedValue = CFGManager.OrdinamentoStampaBolle
            ' Both options are set explicitly, as for optCosto above.
            Me.optCostoCostoScontato.Checked = CFGManager.StoricoBolleCostoeCostoScontato
            Me.optCostoPrezzo.Checked = Not CFGManager.StoricoBolleCostoeCostoScontato
            Me.txtSogliaReportStatVenduto.Text = CFGManager.SogliaReportStatVenduto
            Me.txtIDProcesso.Text = CFGManager.IDProcesso

            Me.chkAbilitaImportExport.Checked = CFGManager.AbilitaImportExport

            Me.chkAbilitaSyncDradetix.Checked = CFGManager.AbilitaSyncDradetix
            Me.chkAutoFTP.Checked = CFGManager.AutoFTP

            Me.chkVisualizzaTempi.Checked = CFGManager.TempiDiEsecuzione

            Me.txtSogliaPrezzoDiverso.Text = CFGManager.SogliaPrezzoBloccoClient
            Me.chkBloccoPrezzoClient.Checked = CFGManager.ChiediPrezzoBloccoClient

            ' If this selects no item, a later save stops at TipoCassa, because that line reads
            ' SelectedItem.Value.
            Me.cmbCassa.SelectedValue = CFGManager.TipoCassa

            Me.txtTimeoutConnessioneCassa.Text = CFGManager.TimeoutConnessioneCassa
            Me.txtCOMPorta.Text = CFGManager.COMPorta

            ' The four serial combos are selected by stored integer; the save reads
            ' SelectedItem.Value on all four, so each must end up with an item selected for a save
            ' to pass.
            Me.cmbBaudRate.SelectedValue = CFGManager.COMVelocita
            Me.cmbParita.SelectedValue = CFGManager.COMParita
            Me.cmbBitStop.SelectedValue = CFGManager.COMStop
            Me.cmbDataBits.SelectedValue = CFGManager.COMDataBits
            ' Handshake is selected by value too, but the save reads SelectedValue, so no
            ' selection is stored as 0.
            Me.cmbHandShake.SelectedValue = CFGManager.HandShakeCOM

            Me.cmbCarattereSeparatore.SelectedValue = CFGManager.CarattereSeparatore

            Me.txtMillisecondiBuffer.Text = CFGManager.MillisecondiAttesaCustom
            Me.txtByteBuffer.Text = CFGManager.ByteBufferCustom

            Me.chkChiudiScontrino.Checked = CFGManager.ChiudiScontrino
            Me.chkControllaTotaleCassa.Checked = CFGManager.ControllaTotaleCassa

            Me.chkRptGiacenzaClient.Checked = CFGManager.RptGiacenzaClient
            Me.chkRptGiacenzaNegativa.Checked = CFGManager.RptGiacenzaNegativa
            Me.chkRptOrdinatoGiacenzaClient.Checked = CFGManager.RptOrdinatoGiacenzaClient
            Me.chkRptCostoVenduto.Checked = CFGManager.RptCostoVenduto

            Me.txtTimeoutCmdReport.Text = CFGManager.RptTimeoutComandoSql

            ' Shown as text; the save turns it back into an integer with CInt.
            Me.txtSogliaReportRiordino.Text = CFGManager.SogliaReportRiordino

            Me.chkNuovoArticoloDaScontrino.Checked = CFGManager.NuovoArticoloDaScontrino
            Me.chkStampaBarcode.Checked = CFGManager.StampaBarcodeInScontrino
            Me.chkApriCassetto.Checked = CFGManager.ApriCassettoFineScontrino
            Me.chkEscludiPromo.Checked = CFGManager.EscludiPromoDaVendita

            Me.chkStampaScontrinoSupplementare.Checked = CFGManager.StampaScontrinoSupplementare
            Me.chkStampaScontrinoSupplementareAggiuntivo.Checked = CFGManager.StampaScontrinoAggiuntivo
            Me.chkAttivaAutomaticamente2Scontrino.Checked = CFGManager.AttivaAutomaticamente2Scontrino
            Me.chkStampaBarcodeGrafici.Checked = CFGManager.StampaBarcodeGrafico
            ' The till program path is shown as stored.
            Me.txtEseguibileCassa.Text = CFGManager.EseguibileCassa

            Me.txtTestataScontrinoAggiuntivo.Text = CFGManager.TestataScontrinoAggiuntivo
            Me.txtNomeStampanteScontrinoAggiuntivo.Text = CFGManager.NomeStampanteScontrinoAggiuntivo
            Me.txtLunghezzaMassimaTestoStampanteAggiuntiva.Text = CFGManager.LunghezzaMassimaTestoStampanteAggiuntiva
            Me.txtIntervalloAttesaStampanteAggiuntiva.Text = CFGManager.IntervalloAttesaStampanteAggiuntiva
            Me.txtNumeroScontriniStampanteAggiuntiva.Text = CFGManager.NumeroScontriniStampanteAggiuntiva

            Me.txtOPOSNomeStampante.Text = CFGManager.OPOSNomeStampante

            Me.txtGiorniSyncCS.Text = CFGManager.GiorniDiSincronizzazione
            Me.chkBeep.Checked = CFGManager.BeepSuInserimentoArticoliInScontrino
            Me.chkModuloInventario.Checked = CFGManager.ModuloInventario
            Me.chkBloccaDescrizione.Checked = CFGManager.BloccaDescrizione

            Me.txtCartellaInput.Text = CFGManager.CartellaInputCassaFiscale
            Me.txtCartellaOutput.Text = CFGManager.CartellaOutputCassaFiscale

            Me.chkEscludiUltimaPLInventario.Checked = CFGManager.EscludiUltimaPLInventario
            Me.chkSommaQtaInventariate.Checked = CFGManager.SommaQtaInventariate
            Me.chkRaggruppaInventario.Checked = CFGManager.RaggruppaInventario
            Me.chkModalitaLibri.Checked = CFGManager.ModalitaLibri
            Me.chkBackupAutomaticoStoricizzazione.Checked = CFGManager.BackupAutomaticoStoricizzazione
            Me.txtPathBackupStoricizzazione.Text = CFGManager.PathBackupStoricizzazione

            Me.chkRipulisciArticoliNonUsati.Checked = CFGManager.RipulisciDaArticoliNonUsati

            Me.chkAbilitaGruppiTaglie.Checked = CFGManager.AbilitaGruppiTaglie
            Me.chkScontaPL.Checked = CFGManager.ScontaPL
            Me.chkCreaPLeOrdini.Checked = CFGManager.CreaPLeOrdini
            Me.chkForzaEsistenzaArtInCreaPL.Checked = CFGManager.ForzaEsistenzaArticoliInCreaPLeOrdini
            Me.chkForzaStagioneArtInCreaPL.Checked = CFGManager.ForzaStagioneArticoliInCreaPLeOrdini
            ' The default quantity goes to the editor's Value, not to its text.
            Me.edQtaDefaultInCreaPL.Value = CFGManager.QtaDefaultInCreaPLeOrdini
            Me.chkIDArticoloDaBarcode.Checked = CFGManager.IDArticoloDaBarcode

            Me.chkCMPperTagliaColore.Checked = CFGManager.calcolaCMPperTagliaColore

            Me.chkAbilitaStampeBarcode.Checked = CFGManager.AbilitaStampeBarcode
            Me.txtFileStampaBarcode.Text = CFGManager.FileEtichettaBarcode

            ' CInt turns the enum into the integer the combo holds as value; the save passes CStr
            ' of it to Enum.Parse, which accepts numeric text, so a member with value 2 is shown
            ' with SelectedValue 2 and saved back from "2" as the same member.
            Me.cmbTipoGestioneArticolo.SelectedValue = CInt(CFGManager.TipoGestioneArticolo)
            Me.chkRichiediBarcode.Checked = CFGManager.RichiediBarcode
            ' If the stored barcode type matches no item, the save later passes on Nothing.
            Me.cmbTipoBarcode.SelectedValue = CFGManager.TipoBarcode

            Me.chkStgCommercialeDaStgArticolo.Checked = CFGManager.StagioneCommercialeDaStgArticolo
            Me.chkDisabilitaReparto.Checked = CFGManager.DisabilitaReparto
            Me.chkDisabilitaGruppo.Checked = CFGManager.DisabilitaGruppo
            Me.chkDisabilitaFamiglia.Checked = CFGManager.DisabilitaFamiglia
            Me.chkDisabilitaTipologia.Checked = CFGManager.DisabilitaTipologia
            Me.chkDisabilitaSesso.Checked = CFGManager.DisabilitaSesso
            Me.chkDisabilitaStagione.Checked = CFGManager.DisabilitaStagione
            Me.chkDisabilitaTagliaColore.Checked = CFGManager.DisabilitaTagliaColore
            Me.chkDisabilitaViaggio.Checked = CFGManager.DisabilitaNrViaggioPL
            Me.chkDisabilitaUscita.Checked = CFGManager.DisabilitaUscitaOrdine
            Me.chkDisabilitaModello.Checked = CFGManager.DisabilitaModello
            Me.txtTagliaDefault.Text = CFGManager.TagliaDefault
            Me.txtColoreDefault.Text = CFGManager.ColoreDefault
            Me.chkCampiGerarchici.Checked = CFGManager.MarchioGruppoFamigliaGerarchici

            Me.chkChiediStagioneArticolo.Checked = CFGManager.ChiediStagioneArticoli
            Me.chkChiediDettaglioStagioneArticolo.Checked = CFGManager.ChiediDettaglioStagioneArticoli

            Me.chkStatisticheScontrino.Checked = CFGManager.AbilitaStatisticheScontrino
            Me.chkStampaDirettamenteEtichette.Checked = CFGManager.StampaDirettamenteEtichette
            Me.txtStampanteEtichette.Text = CFGManager.StampanteEtichette

            Me.chkMostraPunti.Checked = CFGManager.VisualizzaPunti
            ' The decimal is formatted with the current culture, for example 0.5 as "0,5" under
            ' Italian, the form CType parses back on save.
            Me.txtEuro_Punto.Text = CFGManager.EuroPerPunto

            Me.txtSyncDradetixFTPPath.Text = CFGManager.SyncDradetixFTPPath
            Me.txtSyncDradetixFTPFolder.Text = CFGManager.SyncDradetixFTPFolder
            Me.txtSyncDradetixFTPUser.Text = CFGManager.SyncDradetixFTPUser
            Me.txtSyncDradetixFTPPsw.Text = CFGManager.SyncDradetixFTPPsw
            Me.txtSyncDradetixFTPPrefisso.Text = CFGManager.SyncDradetixFTPPrefisso
            Me.chkAbilitaSyncBSDradetix.Checked = CFGManager.AbilitaSyncBSDradetix
            Me.chkSyncDradetixByTool.Checked = CFGManager.SyncDradetixByTool
            Me.txtSyncDradetixByToolPath.Text = CFGManager.SyncDradetixByToolPath
            Me.txtLenMinBSDradetix.Text = CFGManager.LunghezzaMinimaBuoniElverix
            Me.txtScontoBSDradetix.Text = CFGManager.ScontoBuoniElverix
            Me.txtAcquistoMaxBSDradetix.Text = CFGManager.MaxAcquistoBuoniElverix
            Me.chkAbilitaSyncFCDradetix.Checked = CFGManager.AbilitaSyncFCDradetix
            Me.txtPrefissoFCDradetix.Text = CFGManager.PrefissoFidelityCardBenetton
            Me.txtLenMinFCDradetix.Text = CFGManager.LunghezzaMinimaFidelityCardElverix
            Me.txtSyncFCDradetixFTPPath.Text = CFGManager.SyncFCDradetixFTPPath
            Me.txtSyncFCDradetixFTPFolder.Text = CFGManager.SyncFCDradetixFTPFolder
            Me.txtSyncFCDradetixFTPUser.Text = CFGManager.SyncFCDradetixFTPUser
            Me.txtSyncFCDradetixFTPPsw.Text = CFGManager.SyncFCDradetixFTPPsw
            Me.txtSyncFCDradetixFTPPrefisso.Text = CFGManager.SyncFCDradetixFTPPrefisso
            Me.txtSyncFCDradetixFTPFolder_PRIRIMEX.Text = CFGManager.SyncFCDradetixFTP_PRIRIMEXFolder

            Me.chkChiediNDocOrigineFatt.Checked = CFGManager.ChiediNDocOrigineFattura
            Me.chkStampaFatturaSalvata.Checked = CFGManager.ChiediStampaAlSalvaFattura
            Me.chkNote1InFattura.Checked = CFGManager.StampaNote1InFattura

            Me.chkAbilitaFatture.Checked = CFGManager.AbilitaFatture

            ' The save compares the box with this same property, so leaving it as loaded means no
            ' creaIVAOmaggio call.
            Me.txtIVAOmaggi.Text = CFGManager.CodiceIVAOmaggi

            Me.chkSyncSitoWeb.Checked = CFGManager.SyncSitoWeb
            Me.txtCnnWeb.Text = CFGManager.cnnWeb

            Me.txtEstensioneFigurini.Text = CFGManager.EstensioneFileFigurini
            Me.txtPathFigurini.Text = CFGManager.PathFileFigurini
            ' Only the checkbox is set here; the report entries on frmDorvoRio change visibility
            ' only when the save runs.
            Me.chkStampaFigurini.Checked = CFGManager.mostraStampeFigurini

            Me.txtMaxQtaRiga.Text = CFGManager.MaxQtaRiga
            Me.txtMaxPrezzoRiga.Text = CFGManager.MaxPrezzoRiga

            Me.chkEsportaRecorsetStampaInTxt.Checked = CFGManager.EsportaRecorsetStampaInTxt
            Me.txtEsportaRecorsetStampaInTxtNomeFile.Text = CFGManager.EsportaRecorsetStampaInTxtNomeFile
            Me.chkImportAnagrafica.Checked = CFGManager.ImportAnagrafica
            Me.txtCnnImportAnagrafica.Text = CFGManager.CnnImportAnagrafica
            Me.txtQryImportArticoli.Text = CFGManager.QryImportArticoli
            Me.txtQryImportTaglie.Text = CFGManager.QryImportTaglie
            Me.txtQryImportColori.Text = CFGManager.QryImportColori
            Me.txtQryImportMarchi.Text = CFGManager.QryImportMarchi
            Me.txtQryImportReparti.Text = CFGManager.QryImportReparti
            Me.txtQryImportSesso.Text = CFGManager.QryImportSesso
            Me.txtQryImportGruppo.Text = CFGManager.QryImportGruppo
            Me.txtQryImportFamiglia.Text = CFGManager.QryImportFamiglia
            Me.txtQryImportFascia.Text = CFGManager.QryImportFascia
            Me.txtQryImportTipologia.Text = CFGManager.QryImportTipologia
            Me.txtQryImportUscita.Text = CFGManager.QryImportUscita
            Me.txtQryImportStagione.Text = CFGManager.QryImportStagione
            Me.txtCnnImportDaXLS.Text = CFGManager.CnnImportDaXLS

            ' String.Join reverses the save's Split: a list holding A and B is shown as "A,B" and
            ' saved back as the same two items; an item containing a comma would come back as two.
            Me.edArticoliGenerici.Text = String.Join(",", CFGManager.ChiediNoteArticoli)

            Me.txtPrivacy.Text = CFGManager.DicituraPrivacy

            Me.chkStampaStringaFinaleScontrinoFiscale.Checked = CFGManager.StampaStringaFinaleScontrinoFiscale
            Me.txtStringaFinaleScontrinoFiscale.Text = CFGManager.StringaFinaleScontrinoFiscale

            Me.chkStampaStringaInizialeScontrinoNonFiscale.Checked = CFGManager.StampaStringaInizialeScontrinoNonFiscale
            Me.txtStringaInizialeScontrinoNonFiscale.Text = CFGManager.StringaInizialeScontrinoNonFiscale

            ' Both lengths are shown as stored; the save writes them back only when the text is
            ' numeric.
            txtLarghezzaStringaFinaleScontrinoFiscale.Text = CFGManager.LunghezzaStringaFinaleScontrinoFiscale
            Me.txtLunghezzaStringaInizialeScontrinoNonFiscale.Text = CFGManager.LunghezzaStringaInizialeScontrinoNonFiscale

            Me.chkInterfacciaTouch.Checked = CFGManager.InterfacciaTouch

            Me.chkNumeroContatoreBollaProgressivoInclusiEliminati.Checked = CFGManager.NumeroContatoreBollaProgressivoInclusiEliminati
            Me.chkAbilitaScontoSoloDaServer.Checked = CFGManager.AbilitaScontoSoloDaServer
            Me.chkElaborazioneCassaSemplice.Checked = CFGManager.ElaborazioneCassaSemplice

            Me.chkAbilitaSitoWeb.Checked = CFGManager.AbilitaSitoWeb
            Me.txtUserNameSitoWeb.Text = CFGManager.UserNameSitoWeb
            Me.txtPasswordSitoWeb.Text = CFGManager.PasswordSitoWeb
            Me.txtIndirizzoSitoWeb.Text = CFGManager.IndirizzoSitoWeb

            '02/06/2012 DOPPIA CASSA
            Select Case CFGManager.Tipologia2Cassa
                ' A value other than 1, 2 or 3 checks no option here, so the group keeps whatever
                ' state it already had.
                Case 3
                    Me.optCassaESCPOS.Checked = True
                Case 2
                    Me.opt2CassaAxon.Checked = True
                Case 1
                    Me.opt2CassaEpsonPosNet.Checked = True
            End Select

            ' The second till's serial settings are shown as text, the form the save reads them
            ' in.
            txt2CassaSeriale.Text = CFGManager.Cassa2Seriale
            txt2CassaBaudRate.Text = CFGManager.Cassa2BaudRate
            txt2CassaBitStop.Text = CFGManager.Cassa2BitStop
            txt2CassaDataBit.Text = CFGManager.Cassa2DataBit
            txt2CassaParita.Text = CFGManager.Cassa2Parita

            ' The standalone display flag and its serial port.
            chkDisplayCassaAutonomo.Checked = CFGManager.DisplayCassaAutonomo
            txtSerialePerDisplayCassaAutonomo.Text = CFGManager.SerialePerDisplayCassaAutonomo

            txtMessaggioVisdeoDefaultRiga1.Text = CFGManager.MessaggioVideoDefaultRiga1
            txtMessaggioVisdeoDefaultRiga2.Text = CFGManager.MessaggioVideoDefaultRiga2

            Me.chkSegnalaArticoliNonInStagione.Checked = CFGManager.SegnalaArticoliNonInStagione

            Me.chkAbilitaPreElaborazioneOrdini.Checked = CFGManager.AbilitaPreElaborazioneOrdini
            Me.chkAbilitaPreElaborazionePL.Checked = CFGManager.AbilitaPreElaborazionePL
            Me.txtPreElaborazionePL.Text = CFGManager.PreElaborazionePL

            Me.chkVisualizzaNegoziDisabilitatiNelleStampe.Checked = CFGManager.VisualizzaNegoziDisabilitatiNelleStampe

            Me.txtFileEtichettaBarcodeGrafico.Text = CFGManager.FileEtichettaBarcodeGrafico

            'GESTIONE COMMAND PRE IMPORT (POSTDISABILITATO)

            Me.chkEseguiCommandPreImport.Checked = CFGManager.EseguiCommandPreImport
            Me.txtCommandPreImport.Text = CFGManager.CommandPreImport

            'GESTIONE SQL PER STAGIONI E MARCHI
            Me.txtSqlPerStagioniImportArticolo.Text = CFGManager.SqlPerStagioniImportArticolo
            Me.txtSqlPerMarchiImportArticolo.Text = CFGManager.SqlPerMarchiImportArticolo

            Me.chkChiediNomeFileImport.Checked = CFGManager.ChiediNomeFileImport
            Me.txtStringaDASostituireImportNomeFile.Text = CFGManager.StringaDaSostituireImportNomeFile
            Me.chkFiltraDatiImportPerMArchioStagione.Checked = CFGManager.FiltraDatiImportPerMarchioStagione

            Me.chkImportaTabelleDopoAnagrafica.Checked = CFGManager.ImportaTabelleDopoAnagrafica
            Me.chkEseguiComandoBatchDopoImportazione.Checked = CFGManager.EseguiComandoBatchDopoImportazione

            Me.txtEseguiComandoBatchDopoImportazione.Text = CFGManager.ComandoBatchDopoImportazione

            Me.chkImportaAnagraficaPrimaDiFileBarcode.Checked = CFGManager.ImportaAnagraficaPrimaDiFileBarcode

            Me.txtLunghezzaMaxTg.Text = CFGManager.LunghezzaMaxTG
            Me.txtLunghezzaMaxCOL.Text = CFGManager.LunghezzaMaxCOL

            Me.chkUsaGruppoComeReparto.Checked = CFGManager.UsaGruppoComeReparto

            Me.txtPathLogo.Text = CFGManager.FileLogo

            Me.txtServerWebGiacenze.Text = CFGManager.ServerWebGiacenze
            Me.chkUsaServerWebGiacenze.Checked = CFGManager.UsaServerWebGiacenze
            Me.txtServerWebDimensioneMassimoperRisposta.Text = CFGManager.ServerWebDimensioneMassimoperRisposta
            Me.txtServerWebTimeoutAperturaSecondi.Text = CFGManager.ServerWebTimeoutAperturaSecondi

            Me.txtServerWebSalvaDocumenti.Text = CFGManager.ServerWebSalvaDocumenti
            Me.chkUsaServerWebSalvaDocumenti.Checked = CFGManager.UsaServerWebSalvaDocumenti
            Me.txtUsernameWebSalvaDocumenti.Text = CFGManager.UsernameWebSalvaDocumenti
            Me.txtPasswordWebSalvaDocumenti.Text = CFGManager.PasswordWebSalvaDocumenti
            Me.txtDominioWebSalvaDocumenti.Text = CFGManager.DominioWebSalvaDocumenti

            Me.txtLunghezzaTestoEtichettaCodiceArticolo.Text = CFGManager.LunghezzaTestoEtichettaCodiceArticolo
            Me.chkCentraTestoEtichetta.Checked = CFGManager.CentraTestoEtichetta

            Me.chkStampaDataDiSostituzione.Checked = CFGManager.StampaDataDiRestituzione
            Me.txtTestoDataDiSostituzione.Text = CFGManager.TestoDataDiRestituzione

            Me.txtNumeroMassimoRigheFineScontrino.Text = CFGManager.NumeroMassimoRigheFineScontrino

            Me.chkTentaDiInviareScontriniNonSpediti.Checked = CFGManager.TentaDiInviareScontriniNonSpediti
            ' If this selects nothing, a later save stops at the minutes setting, because that
            ' line calls ToString on SelectedValue.
            Me.cmbMinutiAttesaInvioScontriniNoninInviati.SelectedValue = CFGManager.MinutiAttesaInvioScontriniNoninInviati
            Me.chkNascondiCostoSeClient.Checked = CFGManager.NascondiCostoSeClient

            ' The reset characters are shown as numbers; a 0 here can come from text that TryParse
            ' rejected on an earlier save.
            Me.txtCarattereResetVideo1.Text = CFGManager.CarattereResetVideo1
            Me.txtCarattereResetVideo2.Text = CFGManager.CarattereResetVideo2
            Me.txtCarattereResetVideo3.Text = CFGManager.CarattereResetVideo3

            Me.chkChiediStagioneInImportFileDiPackingListPerAnagrafica.Checked = CFGManager.ChiediStagioneInImportFileDiPackingListPerAnagrafica
            Me.chkScegliElementiInScontrinoDiCortesia.Checked = CFGManager.ScegliElementiInScontrinoDiCortesia
            Me.chkScegliSempreTuttiElementiInScontrinoDiCortesia.Checked = CFGManager.ScegliSempreTuttiElementiInScontrinoDiCortesia
            Me.chkAbilitaPromoArticolo.Checked = CFGManager.AbilitaPromoArticolo
            Me.chkDisabilitaFiltroFornitore.Checked = CFGManager.DisabilitaFornitore

            Me.chkCassaCollegataInLan.Checked = CFGManager.CassaCollegataInLan
            Me.txtCassaIP.Text = CFGManager.CassaIP
            Me.txtCassaIPPorta.Text = CFGManager.CassaIPPorta

            Me.chkVisualizzaOperazioniCassa.Checked = CFGManager.VisualizzaOperazioniCassa

            Me.chkControllaServizioDatabase.Checked = CFGManager.ControllaServizioDatabase

            Me.txtControllaServizioDatabaseNomeServizio.Text = CFGManager.ControllaServizioDatabaseNomeServizio
            Me.txtControllaServizioDatabaseSecondiDiAttesa.Text = CFGManager.ControllaServizioDatabaseSecondiDiAttesa

            chkCassaInvioSenzaControllo.Checked = CFGManager.CassaInvioSenzaControllo
            chkDisplayCassaIntegrato.Checked = CFGManager.DisplayCassaIntegrato

            chkControlloAnnoDataFiscale2Caratteri.Checked = CFGManager.ControlloAnnoDataFiscale2Caratteri

            chkStampaEtichetteSeparatore.Checked = CFGManager.StampaEtichettaSeparatore
            Me.txtFileSeparatoreEtichettaBarcode.Text = CFGManager.FileSeparatoreEtichettaBarcode
            txtFileSeparatoreEtichettaBarcodeGrafico.Text = CFGManager.FileSeparatoreEtichettaBarcodeGrafico

            chkStampaEtichetteAggiungiPercentuale.Checked = CFGManager.StampaEtichetteAggiungiPercentuale
            Me.txtStampaEtichettePercentuale.Text = CFGManager.StampaEtichettePercentuale

            chkEsportaFileInventario.Checked = CFGManager.EsportaFileInventario
            chkEsportaFileInventarioChiedi.Checked = CFGManager.EsportaFileInventarioChiedi
            txtEsportaFileInventarioPath.Text = CFGManager.EsportaFileInventarioPath

            chkImportFileInventarioAutomatico.Checked = CFGManager.ImportFileInventarioAutomatico
            chkImportFileInventarioAutomaticoUsaNelleBolle.Checked = CFGManager.ImportFileInventarioAutomaticoUsaNelleBolle
            txtImportFileInventarioAutomaticoPath.Text = CFGManager.ImportFileInventarioAutomaticoPath

            chkOrdineCreaProgressivoAutomatico.Checked = CFGManager.OrdineCreaProgressivoAutomatico

            chkCassaEpsonChiudiScontrinoConcomando.Checked = CFGManager.CassaEpsonChiudiScontrinoConcomando

            chkCassaEpsonApricon88.Checked = CFGManager.CassaEpsonApricon88
            chkCassaEpsonApricon85.Checked = CFGManager.CassaEpsonApricon85
            chkCassaEpsonNonControllareRisposta.Checked = CFGManager.CassaEpsonNonControllareRisposta

            chkCassaFasyScontiSenzaSeparatoreDecimale.Checked = CFGManager.CassaFasyScontiSenzaSeparatoreDecimale

            chkImportFileTXTPLValorizzaBarcodeVuoti.Checked = CFGManager.ImportFileTXTPLValorizzaBarcodeVuoti
            chkImportPLComeOutlet.Checked = CFGManager.ImportPLComeOutlet

            ' If the stored colour matches no item, the save later passes on Nothing.
            Me.cmbColoreFinestre.SelectedValue = CFGManager.ColoreFinestre

            ' Goes to the editor's Value, matching the save, which reads Value.
            Me.txtOutletValoreScontoDefaultCreazioneDoc.Value = CFGManager.OutletValoreScontoDefaultCreazioneDoc

            chkAbilitaFileEtichettaOutlet.Checked = CFGManager.AbilitaFileEtichettaOutlet
            txtFileEtichettaOutlet.Text = CFGManager.FileEtichettaOutlet
            chkAbilitaFileSeparatoreSecondaEtichetta.Checked = CFGManager.AbilitaFileSeparatoreSecondaEtichetta
            txtFileSeparatoreSecondaEtichetta.Text = CFGManager.FileSeparatoreSecondaEtichetta

            Me.chkDesVarSegnalazioneDoppia.Checked = CFGManager.DesVarSegnalazioneDoppia

            Me.txtIndirizzoMail.Text = CFGManager.RecapitoMail

            Me.txtSmtpAddress.Text = CFGManager.SmtpAddress
            ' A port of 0 can come from text that TryParse rejected on an earlier save.
            Me.txtSmtpPort.Text = CFGManager.SmtpPort
            Me.chkSSLEnable.Checked = CFGManager.SmtpSSLEnable
            Me.txtSmtpUser.Text = CFGManager.SmtpUser
            Me.txtSmtpPassword.Text = CFGManager.SmtpPassword

            Me.chkInviaMailAlClienteDestinatario.Checked = CFGManager.InviaMailBollaClienteDestinatario
            Me.chkInviaMailAlNegozioDestinatario.Checked = CFGManager.InviaMailBollaNegozioDestinatario
            Me.chkInviaMailAlNegozioMittente.Checked = CFGManager.InviaMailBollaNegozioMittente

            Me.txtOggettoMailBolla.Text = CFGManager.OggettoMailBolla
            Me.txtCorpoMailBolla.Text = CFGManager.CorpoMailBolla

            Me.chkInviaMailAlImportPL.Checked = CFGManager.InviaMailPL
            Me.txtOggettoMailPL.Text = CFGManager.OggettoMailPL
            Me.txtCorpoMailPL.Text = CFGManager.CorpoMailPL

            Me.chkPLCaricaSoloListinoConPrezzoECostoNoZero.Checked = CFGManager.PLCaricaSoloListinoConPrezzoECostoNoZero

            ' Selected by value; no selection means the save passes on Nothing.
            Me.cmbSMTPSSL.SelectedValue = CFGManager.SMTPTipoCrittografia

            Me.chkEdiposChiediENQSoloInizio.Checked = CFGManager.EdiposChiediENQSoloInizio
            Me.chkEdiposDisattivaENQ.Checked = CFGManager.EdiposDisattivaENQ
            Me.chkStampaEtichetteDuplicaRigaPerQuantita.Checked = CFGManager.StampaEtichetteDuplicaRigaPerQuantita

            Me.txtScontriniImportoMassimo.Text = CFGManager.ScontriniImportoMassimo
            Me.chkScontriniControllaMarchio.Checked = CFGManager.ScontriniControllaMarchio
            Me.chkBarcodeAssociatoAPiuArticoli.Checked = CFGManager.BarcodeAssociatoAPiuArticoli
            Me.chkStornaRigheDaScontrinoDiCortesia.Checked = CFGManager.StornaRigheDaScontrinoDiCortesia
            Me.chkStampaBarcodeOrdinamentoPerRiga.Checked = CFGManager.StampaBarcodeOrdinamentoPerRiga

            Me.chkCassaModalitaRT.Checked = CFGManager.CassaModalitaRT

            Me.txtProgrammaTastieraAVideo.Text = CFGManager.ProgrammaTastieraAVideo

            Me.chkBolleStampaPreConto.Checked = CFGManager.BolleStampaPreConto
            Me.txtBolleStampaCodicePreConto.Text = CFGManager.BolleStampaCodicePreConto

            Me.txtMatricolaCassa.Text = CFGManager.CassaMatricolaFiscale
            Me.txtCassaNomeFileScontrino.Text = CFGManager.CassaNomeFileScontrino

            Me.chkRCHIntestaFileScontrino.Checked = CFGManager.RCHIntestaFileScontrino
            Me.chkRCHLanConAck.Checked = CFGManager.RCHLanconAck
            Me.chkRCHUsaMultidriver.Checked = CFGManager.RCHUsaMultidriver

            Me.txtCoefficenteTimeoutReso.Text = CFGManager.CoefficenteTimeoutReso

            Me.chkEDIPOSNonChiedereTotaliInChiusura.Checked = CFGManager.EDIPOSNonChiedereTotaliInChiusura

            Me.chkKitAbilita.Checked = CFGManager.KitAbilita

            Me.chkColoraGiacenza.Checked = CFGManager.ColoraGiacenza

            Me.chkAbilitaCambioFasciaPrezzo.Checked = CFGManager.AbilitaCambioFasciaPrezzo

            Me.chkUsaBarcodeScontrino.Checked = CFGManager.UsaBarcodeScontrino
            Me.txtPrefissoBarcodeScontrino.Text = CFGManager.PrefissoBarcodeScontrino

            ' Set through Text, the same property the save reads, so a stored value that is not in
            ' the list is still shown and saved back.
            Me.cmbCambioPrezzoSync.Text = CFGManager.CambioPrezzoSyncCampo
            Me.chkCambioPrezzoSync.Checked = CFGManager.CambioPrezzoSyncAbilitato

            Me.chkControllaPrezzoResoRtConIDArticolo.Checked = CFGManager.ControllaPrezzoResoRtConIDArticolo

            Me.chkCassaOlivettiSubtotale1028.Checked = CFGManager.CassaOlivettiSubtotale1028

            Me.chkOlivettiPagamentoGestionale.Checked = CFGManager.OlivettiPagamentoGestionale

            Me.chkRCHConfermaRispostaAck.Checked = CFGManager.RCHConfermaRispostaAck
            Me.chkRCHForzaChiusuraTotaleContante.Checked = CFGManager.RCHForzaChiusuraTotaleContante

            Me.txtCoefficenteTimeoutOperazioniLunghe.Text = CFGManager.CoefficenteTimeoutOperazioniLunghe

            Me.chkPostElaboraClient.Checked = CFGManager.PostElaboraClient
            Me.txtPostElaboraClientFile.Text = CFGManager.PostElaboraClientFile

            chkEsportaSempreTuttaAnagraficaArticolo.Checked = CFGManager.EsportaSempreTuttaAnagraficaArticolo

            Me.chkTouchAbilitato.Checked = CFGManager.TouchAbilitato

            Me.chkImportRettificheAbilita.Checked = CFGManager.ImportRettificheAbilita
            Me.txtImportRettificheQryRighe.Text = CFGManager.ImportRettificheQryRighe
            Me.txtImportRettificheQryTestata.Text = CFGManager.ImportRettificheQryTestata

            Me.chkGetPrezzoDaListino.Checked = CFGManager.GetPrezzoDaListino
            Me.chkGetPrezzoAnagraficaDaListino.Checked = CFGManager.GetPrezzoAnagraficaDaListino

            Me.chkStampaEtichettePrezziModificati.Checked = CFGManager.StampaEtichettePrezziModificati

            Me.chkDividiDescrEtichettaMax4.Checked = CFGManager.DividiDescrEtichettaMax4
            Me.txtDividiDescrEtichettaCaratteriMax.Text = CFGManager.DividiDescrEtichettaCaratteriMax

            Me.chkBilanciaAttiva.Checked = CFGManager.BilanciaAttiva

            Me.chkTermicaStampaCommessa.Checked = CFGManager.TERMICAStampaCommessa
            Me.txtTermicaNomeStampante.Text = CFGManager.TERMICANomeStampante

            Me.chkScontriniSalvaTavoli.Checked = CFGManager.ScontriniSalvaTavoli
            Me.txtScontriniPathTavoli.Text = CFGManager.ScontriniPathTavoli
            Me.chkScontriniApriTouchAllAvvio.Checked = CFGManager.ScontriniApriTouchAllAvvio
            Me.chkScontriniInizializzaTavoliSeVuoti.Checked = CFGManager.ScontriniInizializzaTavoliSeVuoti

            Me.chkPermettiDisabilitazioneStampaFiscale.Checked = CFGManager.PermettiDisabilitazioneStampaFiscale

            Me.chkMostraStampaAnalisi.Checked = CFGManager.MostraStampaAnalisi

            ' Shown as stored; the save accepts only a whole number here.
            Me.txtScontoMassimo.Text = CFGManager.ScontoMassimoInterfaccia

            chkEdiposViaTCP.Checked = CFGManager.EdiposViaTCP

            txtCASSARepartoIva22.Text = CFGManager.CASSAReparoIva22
            txtCASSANumeroPagamentoElettronico.Text = CFGManager.CASSANumeroPagamentoElettronico
            txtCASSANumeroPagamentoContante.Text = CFGManager.CASSANumeroPagamentoContante

            ' Reached only when every control above was filled.
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            ' The error is logged and shown but not rethrown, so the Shown handler and the save's
            ' error path carry on after it and the form stays open.
            MyLog.SystemError("ImpostazioniServer", "Errore nel caricamento delle impostazioni", ex)
            Cursor.Current = Cursors.Default
            frmMsgBox.MostraMessaggio("Errore nella lettura dei parametri: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>An appender-ref element for log4net's root, made by cfgDOC so it can be appended there.</summary>
    Private Function creaNodoAppender(ByVal cfgDOC As XmlDocument, ByVal NomeAppender As String) As XmlNode
        ' The element belongs to cfgDOC but is not yet attached anywhere; the caller appends it
        ' under root.
        Dim nodo As XmlElement = cfgDOC.CreateElement("appender-ref")
        ' For example "RollingFile" gives an appender-ref element with ref="RollingFile", the form
        ' the root/appender-ref[@ref=...] queries match, so a later save finds it and does not add
        ' it again.
        nodo.SetAttribute("ref", NomeAppender)
        Return nodo
    End Function

End Class
