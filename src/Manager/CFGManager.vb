' Keeps the program's settings as shared fields of one class, so every part of the program reads
' the same values without creating an instance. Every getter returns only its cached field and
' never reads a file. Every setter but TempiEsecuzione's opens ConfigurationFiles\Generale.xml
' under the startup folder through a new XMLFileConfig and stores the value under a key with
' SetSetting. Only after that does it update the cached field, so an exception while writing
' leaves the old value in memory. Non-string values are turned into text with CStr before they are
' saved.
Imports DorvoRio.fendalia.common
Imports DorvoRio.Manager.ScontrinoManager.Scontrino
Namespace Manager
Partial Public Class CFGManager

    ''' <summary>
    ''' Every setter builds its file path by appending "\ConfigurationFiles\Generale.xml" to this
    ''' value. The file therefore sits under the folder the executable started from, not under the
    ''' current directory. Changing this field redirects every later write, but it does not move
    ''' values already saved.
    ''' </summary>
    Private Shared PathCartellaFileXML As String = Application.StartupPath

    ''' <summary>
    ''' Exposed only through the read-only Reparti property, so only code inside the class can
    ''' assign it. It is Nothing until that happens, and callers must be ready for that.
    ''' </summary>
    Private Shared mReparti As Reparti

    ''' <summary>
    ''' From here to the property regions, the fields have no property in this part of the class.
    ''' Until code assigns them they keep the language defaults: an Integer or Decimal reads 0, a
    ''' Boolean False, and a String Nothing.
    ''' </summary>
    Private Shared mCassaPredefinita As Integer
    Private Shared mStagioneCorrente As String
    Private Shared mOperatorePredefinito As Integer
    ''' <summary>
    ''' The three discount values are Decimal, not Double. Amounts such as 0.10 + 0.20 therefore add
    ''' to exactly 0.30, with no binary rounding.
    ''' </summary>
    Private Shared mSconto1 As Decimal
    Private Shared mSconto2 As Decimal
    Private Shared mSconto3 As Decimal
    Private Shared mGiorniRicercaResi As Integer
    Private Shared mFasciaPrezzo As Integer
    ''' <summary>
    ''' The decimal count and truncate flag for the unit price are separate from the pair for the
    ''' total on the next two lines. Changing one pair leaves the other unchanged.
    ''' </summary>
    Private Shared mDecimaliInPrezzo As Integer
    Private Shared mTroncaDecimali As Boolean
    Private Shared mDecimaliInPrezzoTotale As Integer
    Private Shared mTroncaDecimaliPrezzoTotale As Boolean
    ''' <summary>
    ''' This threshold and the second one on the next line are independent fields. Nothing here
    ''' forces one to be lower than the other.
    ''' </summary>
    Private Shared mSogliaAvvisoGiacenza As Integer
    Private Shared mSoglia2AvvisoGiacenza As Integer
    Private Shared mEmettiScontrinoFiscale As Boolean
    Private Shared mChiediImporto As Boolean
    Private Shared mChiediDatiPagamento As Boolean
    Private Shared mSuddividiImportoPagamento As Boolean
    ''' <summary>
    ''' These four payment-type flags are independent Booleans, so any combination of them,
    ''' including all True or all False, can be held at once.
    ''' </summary>
    Private Shared mTipoPagamentoPOS As Boolean
    Private Shared mTipoPagamentoCARTA As Boolean
    Private Shared mTipoPagamentoASSEGNO As Boolean
    Private Shared mTipoPagamentoALTRO As Boolean
    Private Shared mChiediOperatore As Boolean
    Private Shared mGestioneOperatorePerRigaVendita As Boolean
    Private Shared mLeggiDatiDaCassa As Boolean
    Private Shared mAbilitaCardNegozio As Boolean
    Private Shared mAbilitaBuoniNegozio As Boolean
    Private Shared mMinLenBSNeg As Integer
    Private Shared mScontoBSNeg As Decimal
    Private Shared mMaxAcquistoBSNeg As Decimal
    Private Shared mAbilitaSyncFCDradetix As Boolean
    Private Shared mAbilitaSyncBSDradetix As Boolean
    Private Shared mPrefissoFCDradetix As String
    Private Shared mMultiscontrini As Boolean
    Private Shared mAvvisaStagioneNonCorrente As Boolean
    Private Shared mChiediStagionePL As Boolean
    Private Shared mChiediStagioneTR As Boolean
    Private Shared mChiediStampaAlSalvaBolla As Boolean
    Private Shared mModificaArticoliDaOrdine As Boolean
    Private Shared mNrTentativiLetturaBarcode As Integer
    Private Shared mIVA As String
    Private Shared mCodIVAOmaggi As String
    Private Shared mRaggruppaBolle As Boolean
    Private Shared mDettaglioStampaBolle As String
    Private Shared mOrdinamentoStampaBolle As String
    Private Shared mScaricaBollaAlCosto As Boolean
    Private Shared mSogliaReportStatVenduto As Decimal
    Private Shared mSogliaReportRiordino As Decimal
    ''' <summary>
    ''' Held as a Decimal rather than an Integer. Values beyond the Integer range, such as
    ''' 3000000000, are therefore stored without overflow.
    ''' </summary>
    Private Shared mIDProcesso As Decimal
    Private Shared mAbilitaImportExport As Boolean
    Private Shared mcnnWeb As String
    Private Shared mAbilitaSyncDradetix As Boolean
    ''' <summary>
    ''' The FTP settings below come in groups by name suffix, and the groups are not the same size.
    ''' The plain and FC groups each have path, folder, user, password and prefix. The _PRIRIMEX
    ''' group has path, folder, user and password. mSyncFCDradetixFTP_PRIRIMEXFolder is the only FC
    ''' _PRIRIMEX field.
    ''' </summary>
    Private Shared mSyncDradetixFTPPath As String
    Private Shared mSyncFCDradetixFTPPath As String
    Private Shared mSyncDradetixFTP_PRIRIMEXPath As String
    Private Shared mSyncDradetixFTPFolder As String
    Private Shared mSyncFCDradetixFTPFolder As String
    Private Shared mSyncDradetixFTP_PRIRIMEXFolder As String
    Private Shared mSyncFCDradetixFTP_PRIRIMEXFolder As String
    Private Shared mSyncDradetixFTPUser As String
    Private Shared mSyncFCDradetixFTPUser As String
    Private Shared mSyncDradetixFTP_PRIRIMEXUser As String
    Private Shared mSyncDradetixFTPPsw As String
    Private Shared mSyncFCDradetixFTPPsw As String
    Private Shared mSyncDradetixFTP_PRIRIMEXPsw As String
    Private Shared mSyncDradetixFTPPrefisso As String
    Private Shared mSyncFCDradetixFTPPrefisso As String
    Private Shared mAutoFTP As Boolean
    Private Shared mTempiDiEsecuzione As Boolean
    Private Shared mTimeoutConnessioneCassa As Integer
    ''' <summary>
    ''' The serial-port settings for the main register are all Integers. Their counterparts for the
    ''' second register further down do not share this type.
    ''' </summary>
    Private Shared mCOMPorta As Integer
    Private Shared mCOMVelocita As Integer
    Private Shared mCOMParita As Integer
    Private Shared mCOMStop As Integer
    Private Shared mCOMDataBits As Integer
    Private Shared mTipoCassa As Integer
    Private Shared mMillisecondiAttesaCustom As Integer
    Private Shared mByteBufferCustom As Integer
    Private Shared mChiudiScontrino As Boolean
    Private Shared mControllaTotaleCassa As Boolean
    Private Shared mRptGiacenzaClient As Boolean
    Private Shared mRptOrdinatoGiacenzaClient As Boolean
    Private Shared mRptCostoVenduto As Boolean
    Private Shared mRptGiacenzaNegativa As Boolean
    Private Shared mRptTimeoutComandoSql As Integer
    Private Shared mNuovoArticoloDaScontrino As Boolean
    Private Shared mGiorniDiSincronizzazione As Integer
    Private Shared mBeepSuInserimentoArticoliInScontrino As Boolean
    Private Shared mBeepSuRichiestaPrezzo As Boolean
    Private Shared mBeepSuRichiestaTagliaColore As Boolean
    Private Shared mActivationKey As Long
    Private Shared mActivated As Boolean
    Private Shared mMaxSalvataggi As Integer
    Private Shared mModuloInventario As Boolean
    Private Shared mSommaQtaInventariate As Boolean
    Private Shared mBloccaDescrizione As Boolean
    Private Shared mCartellaInputCassaFiscale As String
    Private Shared mCartellaOutputCassaFiscale As String
    Private Shared mEseguibileCassa As String
    Private Shared mEscludiUltimaPLInventario As Boolean
    Private Shared mRaggruppaInventario As Boolean
    Private Shared mModalitaLibri As Boolean
    Private Shared mDisabilitaReparto As Boolean
    Private Shared mDisabilitaModello As Boolean
    Private Shared mDisabilitaGruppo As Boolean
    Private Shared mDisabilitaSesso As Boolean
    Private Shared mDisabilitaFamiglia As Boolean
    Private Shared mDisabilitaTipologia As Boolean
    Private Shared mDisabilitaStagione As Boolean
    Private Shared mDisabilitaViaggio As Boolean
    Private Shared mDisabilitaUscita As Boolean
    Private Shared mTagliaDefault As String
    Private Shared mColoreDefault As String
    Private Shared mDisabilitaTagliaColore As Boolean
    Private Shared mAbilitaGruppiTaglie As Boolean
    Private Shared mAbilitaBolleToPL As Boolean
    Private Shared mCreaPLdaBolla As Boolean
    Private Shared mControllaPLDaCaricare As Boolean
    Private Shared mChiediPathBolleToPL As Boolean
    Private Shared mStampaBarcodeInScontrino As Boolean
    Private Shared mMessaggiDebugCassa As Boolean
    Private Shared mCreaPLeOrdini As Boolean
    Private Shared mScontaPL As Boolean
    Private Shared mForzaEsistenzaArticoliInCreaPLeOrdini As Boolean
    Private Shared mForzaStagioneArticoliInCreaPLeOrdini As Boolean
    Private Shared mColoreDefaultInCreaPLeOrdini As String
    Private Shared mQtaDefaultInCreaPLeOrdini As Integer
    Private Shared mMarchioGruppoFamigliaGerarchici As Boolean
    Private Shared mBackupAutomaticoStoricizzazione As Boolean
    Private Shared mRichiediBarcode As Boolean
    Private Shared mIDArticoloDaBarcode As Boolean
    Private Shared mPathBackupStoricizzazione As String
    Private Shared mRipulisciDaArticoliNonUsati As Boolean
    ''' <summary>
    ''' Typed as the ArticoliManager.TipoGestione enumeration. Until assigned, it holds whatever
    ''' member of that enumeration has the value 0, or plain 0 if no member has that value.
    ''' </summary>
    Private Shared mTipoGestioneArticolo As ArticoliManager.TipoGestione
    Private Shared mFileEtichettaBarcode As String
    Private Shared mAbilitaStampeBarcode As Boolean
    Private Shared mGestioneArticoliconStagione As Boolean
    Private Shared mApriCassettoFineScontrino As Boolean
    Private Shared mAbilitaStatisticheScontrino As Boolean
    Private Shared mVisualizzaPunti As Boolean
    Private Shared mEuroPerPunto As Decimal
    Private Shared mChiediStagioneArticoli As Boolean
    Private Shared mChiediDettaglioStagioneArticoli As Boolean
    Private Shared mStampaScontrinoSupplementare As Boolean
    Private Shared mStampaScontrinoAggiuntivo As Boolean
    Private Shared mAttivaAutomaticamente2Scontrino As Boolean
    Private Shared mStampaBarcodeGrafico As Boolean
    Private Shared mCassaOlivettiLineeOutput As Integer
    Private Shared mStampaDirettamenteEtichette As Boolean
    Private Shared mDeduzioniConSconti As Boolean
    Private Shared mStampanteEtichette As String
    Private Shared mTipoBarcode As Integer
    Private Shared mRecapitoTelefono As String
    Private Shared mRecapitoMail As String
    Private Shared mSmtpAddress As String
    Private Shared mSmtpPort As Integer
    Private Shared mSmtpSSLEnable As Boolean
    Private Shared mSmtpUser As String
    Private Shared mSmtpPassword As String
    Private Shared mInviaMailBollaClienteDestinatario As Boolean
    Private Shared mInviaMailBollaNegozioDestinatario As Boolean
    Private Shared mInviaMailBollaNegozioMittente As Boolean
    Private Shared mOggettoMailBolla As String
    Private Shared mCorpoMailBolla As String
    Private Shared mInviaMailPL As Boolean
    Private Shared mOggettoMailPL As String
    Private Shared mCorpoMailPL As String
    Private Shared mChiediNDocOrigineFattura As Boolean
    Private Shared mChiediStampaAlSalvaFattura As Boolean
    Private Shared mStampaNote1InFattura As Boolean
    Private Shared mAbilitaFatture As Boolean
    Private Shared mSyncSitoWeb As Boolean
    Private Shared mTipoStampaContinuativi As Integer
    Private Shared mTestataScontrinoAggiuntivo As String
    Private Shared mNomeStampanteScontrinoAggiuntivo As String
    Private Shared mLunghezzaMassimaTestoStampanteAggiuntiva As Integer
    Private Shared mIntervalloAttesaStampanteAggiuntiva As Integer
    Private Shared mNumeroScontriniStampanteAggiuntiva As Integer
    Private Shared mEstensioneFileFigurini As String
    Private Shared mPathFileFigurini As String
    Private Shared mImportAnagrafica As Boolean
    Private Shared mStampaFigurini As Boolean
    Private Shared mEsportaRecorsetStampaInTxt As Boolean
    Private Shared mEsportaRecorsetStampaInTxtNomeFile As String
    Private Shared mCnnImportAnagrafica As String
    Private Shared mCommandPreImport As String
    Private Shared mEseguiCommandPreImport As Boolean
    Private Shared mQryImportArticoli As String
    Private Shared mQryImportTaglie As String
    Private Shared mQryImportColori As String
    Private Shared mQryImportMarchi As String
    Private Shared mQryImportReparti As String
    Private Shared mQryImportSesso As String
    Private Shared mQryImportGruppo As String
    Private Shared mQryImportFamiglia As String
    Private Shared mQryImportFascia As String
    Private Shared mQryImportTipologia As String
    Private Shared mQryImportUscita As String
    Private Shared mQryImportStagione As String
    Private Shared mCnnImportDaXLS As String
    Private Shared mOPOSNomeStampante As String
    ''' <summary>
    ''' The default is Nothing, not an empty list. Code that adds to it or iterates over it must
    ''' create the list or check for Nothing first.
    ''' </summary>
    Private Shared mChiediNoteArticoli As List(Of String)
    Private Shared mStoricoBolleCostoeCostoScontato As Boolean
    Private Shared mStampaStringaFinaleScontrinoFiscale As Boolean
    ''' <summary>
    ''' Although it holds a length, this field is a String, as is the matching field for the
    ''' non-fiscal header below. Comparing it with a number needs an explicit conversion.
    ''' </summary>
    Private Shared mLunghezzaStringaFinaleScontrinoFiscale As String
    Private Shared mStringaFinaleScontrinoFiscale As String
    Private Shared mStampaStringaInizialeScontrinoNonFiscale As Boolean
    Private Shared mLunghezzaStringaInizialeScontrinoNonFiscale As String
    Private Shared mStringaInizialeScontrinoNonFiscale As String
    Private Shared mCalcolaCMPperTagliaColore As Boolean
    Private Shared mNumeroContatoreBollaProgressivoInclusiEliminati As Boolean
    Private Shared mInterfacciaTouch As Boolean
    Private Shared mAbilitaScontoSoloDaServer As Boolean
    Private Shared mGetPrezzoDaListino As Boolean
    Private Shared mGetPrezzoAnagraficaDaListino As Boolean
    Private Shared mElaborazioneCassaSemplice As Boolean
    Private Shared mSyncDradetixByTool As Boolean
    Private Shared mSyncDradetixByToolPath As String
    Private Shared mAbilitaSitoWeb As Boolean
    Private Shared mUserNameSitoWeb As String
    Private Shared mPasswordSitoWeb As String
    Private Shared mIndirizzoSitoWeb As String
    ''' <summary>
    ''' These settings mirror the main register's serial fields above, except that parity is a
    ''' String here and an Integer in mCOMParita. The two cannot be copied into each other without a
    ''' conversion.
    ''' </summary>
    Private Shared mTipologia2Cassa As Integer
    Private Shared mCassa2Seriale As Integer
    Private Shared mCassa2BaudRate As Integer
    Private Shared mCassa2BitStop As Integer
    Private Shared mCassa2DataBit As Integer
    Private Shared mCassa2Parita As String
    Private Shared mDisplayCassaAutonomo As Boolean
    Private Shared mSerialePerDisplayCassaAutonomo As String
    Private Shared mMessaggioVideoDefaultRiga1 As String
    Private Shared mMessaggioVideoDefaultRiga2 As String
    Private Shared mSegnalaArticoliNonInStagione As Boolean
    Private Shared mPreElaborazionePL As String
    Private Shared mAbilitaPreElaborazionePL As Boolean
    Private Shared mAbilitaPreElaborazioneOrdini As Boolean
    Private Shared mImportaTabelleDopoAnagrafica As Boolean
    Private Shared mVisualizzaNegoziDisabilitatiNelleStampe As Boolean
    Private Shared mFileEtichettaBarcodeGrafico As String
    Private Shared mSqlPerStagioniImportArticolo As String
    Private Shared mSqlPerMarchiImportArticolo As String
    Private Shared mChiediNomeFileImport As Boolean
    Private Shared mStringaDaSostituireImportNomeFile As String
    Private Shared mChiediStagioneInImportFileDiPackingListPerAnagrafica As Boolean
    Private Shared mFiltraDatiImportPerMarchioStagione As Boolean
    Private Shared mEseguiComandoBatchDopoImportazione As Boolean
    Private Shared mDopoComandoArticoliImportaBarcode As Boolean
    Private Shared mComandoBatchDopoImportazione As String
    Private Shared mImportaAnagraficaPrimaDiFileBarcode As Boolean
    Private Shared mLunghezzaMaxTG As Integer
    Private Shared mLunghezzaMaxCOL As Integer
    Private Shared mScontriniNascondiNote As Boolean
    Private Shared mScontriniNascondiIva As Boolean
    Private Shared mScontriniNascondiPrezzoAn As Boolean
    Private Shared mScontriniNascondiOperatore As Boolean
    Private Shared mScontriniNascondiStagione As Boolean
    Private Shared mScontriniNascondiTaglia As Boolean
    Private Shared mScontriniNascondiColore As Boolean
    Private Shared mScontriniNascondiApprossimazione As Boolean
    Private Shared mScontriniRighePariDispari As Boolean
    Private Shared mScontriniDimensioniFontGriglia As Integer
    Private Shared mUsaGruppoComeReparto As Boolean
    Private Shared mFileLogo As String
    Private Shared mRepartoDefaultCassa As String
    Private Shared mServerWebGiacenze As String
    Private Shared mUsaServerWebGiacenze As Boolean
    ''' <summary>
    ''' A Long rather than an Integer, so sizes above about 2.1 billion fit without overflow.
    ''' </summary>
    Private Shared mServerWebDimensioneMassimoperRisposta As Long
    Private Shared mServerWebTimeoutAperturaSecondi As Integer
    Private Shared mServerWebSalvaDocumenti As String
    Private Shared mUsaServerWebSalvaDocumenti As Boolean
    Private Shared mUsernameWebSalvaDocumenti As String
    Private Shared mPasswordWebSalvaDocumenti As String
    Private Shared mDominioWebSalvaDocumenti As String
    Private Shared mLunghezzaTestoEtichettaCodiceArticolo As Integer
    Private Shared mCentraTestoEtichetta As Boolean
    Private Shared mStampaNumeroScontrino As Boolean
    Private Shared mStampaBarcodeNumeroScontrino As Boolean
    Private Shared mStampaDataDiRestituzione As Boolean
    Private Shared mTestoDataDiRestituzione As String
    Private Shared mNumeroMassimoRigheFineScontrino As Integer
    Private Shared mTentaDiInviareScontriniNonSpediti As Boolean
    Private Shared mMinutiAttesaInvioScontriniNoninInviati As Integer
    Private Shared mHandShakeCOM As Integer
    ''' <summary>
    ''' Five independent Integer slots. Nothing here ties them to each other or limits their range.
    ''' </summary>
    Private Shared mStatisticaScontrini1 As Integer
    Private Shared mStatisticaScontrini2 As Integer
    Private Shared mStatisticaScontrini3 As Integer
    Private Shared mStatisticaScontrini4 As Integer
    Private Shared mStatisticaScontrini5 As Integer
    Private Shared mCarattereSeparatore As Integer
    Private Shared mNascondiCostoSeClient As Boolean
    Private Shared mCarattereResetVideo1 As Integer
    Private Shared mCarattereResetVideo2 As Integer
    Private Shared mCarattereResetVideo3 As Integer
    Private Shared mScegliElementiInScontrinoDiCortesia As Boolean
    Private Shared mStampaScontrinoFidelity As Boolean
    Private Shared mTestoStampaScontrinoFidelity As String
    Private Shared mAvvisaPuntiFideDaAcquisire As Boolean
    Private Shared mAvvisaPuntiFideDaStornare As Boolean
    Private Shared mAvvisaPuntiFideAcquisiti As Boolean
    Private Shared mAvvisaPuntiFideStornati As Boolean
    Private Shared mScegliSempreTuttiElementiInScontrinoDiCortesia As Boolean
    Private Shared mStampaFidelitySe As Integer
    Private Shared mAbilitaPromoArticolo As Boolean
    Private Shared mDisabilitaFornitore As Boolean
    Private Shared mCassaCollegataInLan As Boolean
    ''' <summary>
    ''' Both the address and the port are Strings, and neither is parsed or checked in this part of
    ''' the class. A port such as "9100" must be converted before use as a number.
    ''' </summary>
    Private Shared mCassaIP As String
    Private Shared mCassaIPPorta As String
    Private Shared mVisualizzaOperazioniCassa As Boolean
    Private Shared mControllaServizioDatabase As Boolean
    Private Shared mControllaServizioDatabaseNomeServizio As String
    Private Shared mControllaServizioDatabaseSecondiDiAttesa As Integer
    Private Shared mCassaInvioSenzaControllo As Boolean
    Private Shared mDisplayCassaIntegrato As Boolean
    Private Shared mEdiposChiediENQSoloInizio As Boolean
    Private Shared mEdiposDisattivaENQ As Boolean
    Private Shared mControlloAnnoDataFiscale2Caratteri As Boolean
    Private Shared mStampaEtichettaSeparatore As Boolean
    Private Shared mFileSeparatoreEtichettaBarcode As String
    Private Shared mFileSeparatoreEtichettaBarcodeGrafico As String
    Private Shared mStampaEtichetteAggiungiPercentuale As Boolean
    Private Shared mStampaEtichettePercentuale As Integer
    Private Shared mEsportaFileInventario As Boolean
    Private Shared mEsportaFileInventarioChiedi As Boolean
    Private Shared mEsportaFileInventarioPath As String
    Private Shared mImportFileInventarioAutomatico As Boolean
    Private Shared mImportFileInventarioAutomaticoUsaNelleBolle As Boolean
    Private Shared mImportFileInventarioAutomaticoPath As String
    Private Shared mOrdineCreaProgressivoAutomatico As Boolean
    Private Shared mCassaEpsonChiudiScontrinoConcomando As Boolean
    Private Shared mCassaEpsonApricon88 As Boolean
    Private Shared mCassaEpsonApricon85 As Boolean
    Private Shared mCassaEpsonNonControllareRisposta As Boolean
    Private Shared mCassaFasyScontiSenzaSeparatoreDecimale As Boolean
    Private Shared mImportFileTXTPLValorizzaBarcodeVuoti As Boolean
    Private Shared mImportPLComeOutlet As Boolean
    Private Shared mColoreFinestre As Integer
    Private Shared mOutletValoreScontoDefaultCreazioneDoc As Integer
    Private Shared mFileEtichettaOutlet As String
    Private Shared mAbilitaFileEtichettaOutlet As Boolean
    Private Shared mAbilitaFileSeparatoreSecondaEtichetta As Boolean
    Private Shared mFileSeparatoreSecondaEtichetta As String
    Private Shared mDesVarSegnalazioneDoppia As Boolean
    Private Shared mPreferenzePLDimensioniFont As Integer
    Private Shared mPreferenzePLRigheParieDispari As Boolean
    Private Shared mPreferenzeOrdiniDimensioniFont As Integer
    Private Shared mPreferenzeOrdiniRigheParieDispari As Boolean
    Private Shared mPreferenzeOrdiniPLVisualizzaGruppo As Boolean
    Private Shared mPreferenzeOrdiniPLVisualizzaReparto As Boolean
    Private Shared mPreferenzeOrdiniPLVisualizzaFamiglia As Boolean
    Private Shared mPLCaricaSoloListinoConPrezzoECostoNoZero As Boolean
    Private Shared mSMTPTipoCrittografia As Integer
    Private Shared mGiacenzeWEBAncheNegativi As Boolean
    Private Shared mCassaIdProgressivo As Integer
    Private Shared mStampaEtichetteDuplicaRigaPerQuantita As Boolean
    Private Shared mScontriniImportoMassimo As Decimal
    Private Shared mScontriniControllaMarchio As Boolean
    Private Shared mBarcodeAssociatoAPiuArticoli As Boolean
    Private Shared mStornaRigheDaScontrinoDiCortesia As Boolean
    Private Shared mStampaBarcodeOrdinamentoPerRiga As Boolean
    Private Shared mCassaModalitaRT As Boolean
    Private Shared mProgrammaTastieraAVideo As String
    Private Shared mBolleStampaPreConto As Boolean
    Private Shared mBolleStampaCodicePreConto As String
    Private Shared mCassaMatricolaFiscale As String
    Private Shared mCassaNomeFileScontrino As String
    Private Shared mRCHIntestaFileScontrino As Boolean
    Private Shared mRCHLanconAck As Boolean
    Private Shared mRCHUsaMultidriver As Boolean
    Private Shared mCoefficenteTimeoutReso As Integer
    Private Shared mEDIPOSNonChiedereTotaliInChiusura As Boolean
    Private Shared mCassaStampaRiferimentiArticolo As Boolean
    Private Shared mKitAbilita As Boolean
    Private Shared mColoraGiacenza As Boolean
    Private Shared mAbilitaCambioFasciaPrezzo As Boolean
    Private Shared mUsaBarcodeScontrino As Boolean
    Private Shared mPrefissoBarcodeScontrino As String
    Private Shared mControllaPrezzoResoRtConIDArticolo As Boolean
    Private Shared mCambioPrezzoSyncCampo As String
    Private Shared mCambioPrezzoSyncAbilitato As Boolean
    Private Shared mCassaOlivettiSubtotale1028 As Boolean
    Private Shared mOlivettiPagamentoGestionale As Boolean
    Private Shared mRCHConfermaRispostaAck As Boolean
    Private Shared mRCHForzaChiusuraTotaleContante As Boolean
    Private Shared mCoefficenteTimeoutOperazioniLunghe As Integer
    Private Shared mQuantitaDecimale As Boolean
    Private Shared mUMChiediQta As String
    Private Shared mUMRichiediQtaDecimale As Boolean
    Private Shared mBilanciaAttiva As Boolean
    Private Shared mPostElaboraClient As Boolean
    Private Shared mPostElaboraClientFile As String
    Private Shared mEsportaSempreTuttaAnagraficaArticolo As Boolean
    Private Shared mStampaEtichettePrezziModificati As Boolean
    Private Shared mTouchAbilitato As Boolean
    Private Shared mImportRettificheAbilita As Boolean
    Private Shared mImportRettificheQryTestata As String
    Private Shared mImportRettificheQryRighe As String
    Private Shared mDividiDescrEtichettaMax4 As Boolean
    Private Shared mDividiDescrEtichettaCaratteriMax As Integer
    Private Shared mSogliaAvvisoStampaEtichette As Integer
    Private Shared mTERMICANomeStampante As String
    Private Shared mTERMICAStampaCommessa As Boolean
    Private Shared mScontriniSalvaTavoli As Boolean
    Private Shared mScontriniPathTavoli As String
    Private Shared mScontriniApriTouchAllAvvio As Boolean
    Private Shared mScontriniInizializzaTavoliSeVuoti As Boolean
    Private Shared mPermettiDisabilitazioneStampaFiscale As Boolean
    Private Shared mMostraStampaAnalisi As Boolean
    Private Shared mScontoMassimoInterfaccia As Integer
    Private Shared mEdiposViaTCP As Boolean
    Private Shared mCASSANumeroPagamentoElettronico As String
    Private Shared mCASSANumeroPagamentoContante As String
    Private Shared mCASSAReparoIva22 As String

    ''' <summary>
    ''' This field is separate from mTempiDiEsecuzione, declared earlier with a similar name. The
    ''' property below reads and writes only this one, so setting it leaves mTempiDiEsecuzione
    ''' unchanged.
    ''' </summary>
    Private Shared mTempiEsecuzione As Boolean
    ''' <summary>
    ''' Unlike every other setter shown, this one does not write to Generale.xml. The value lasts
    ''' only as long as the process, and it starts as False each time.
    ''' </summary>
    Public Shared Property TempiEsecuzione() As Boolean
        Get
            Return mTempiEsecuzione
        End Get
        Set(ByVal value As Boolean)
            mTempiEsecuzione = value
        End Set
    End Property

#Region "Totali"
    ''' <summary>
    ''' These totals fields have no property in this part of the class. They hold their defaults (0
    ''' and False) until assigned.
    ''' </summary>
    Private Shared mSogliaPrezzoBloccoClient As Decimal
    Private Shared mChiediPrezzoBloccoClient As Boolean
    Private Shared mEscludiPromo As Boolean

#End Region

#Region "Reparti"
    ''' <summary>
    ''' Has no setter. It returns the shared mReparti reference itself, so a caller that changes the
    ''' returned object changes what every other caller sees.
    ''' </summary>
    Public Shared ReadOnly Property Reparti() As Reparti
        Get
            Return mReparti
        End Get
    End Property
#End Region

#Region "Privacy"
    Private Shared mDicituraPrivacy As String
    Public Shared Property DicituraPrivacy() As String
        Get
            Return mDicituraPrivacy
        End Get
        Set(ByVal value As String)
            ' Each set creates a fresh XMLFileConfig on the same fixed path, and no instance is
            ' kept between calls. Setting DicituraPrivacy twice therefore opens the file twice.
            Dim Conf As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' This call comes before the field assignment so that memory is updated only after the
            ' key "DicituraPrivacy" has been stored. If SetSetting throws, mDicituraPrivacy keeps
            ' its previous text.
            Conf.SetSetting("DicituraPrivacy", value)
            mDicituraPrivacy = value
            ' This only clears the local reference. Whether the change has reached the disk by now
            ' depends on what SetSetting did, not on this line.
            Conf = Nothing
        End Set
    End Property
#End Region

#Region "Modalita"
    Private Shared mModalita As String
    Public Shared Property Modalita() As String
        Get
            Return mModalita
        End Get
        Set(ByVal value As String)
            Dim Conf As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' Same write-then-cache order as DicituraPrivacy. The key is "Modalita", exactly the
            ' property name.
            Conf.SetSetting("Modalita", value)
            mModalita = value
            Conf = Nothing
        End Set
    End Property
#End Region

#Region "TipoDB"
    Private Shared mTipoDB As String
    Public Shared Property TipoDB() As String
        Get
            Return mTipoDB
        End Get
        Set(ByVal value As String)
            Dim Conf As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' Saved as the given string with no check against a set of allowed values. Any text,
            ' including Nothing, is written and cached.
            Conf.SetSetting("TipoDB", value)
            mTipoDB = value
            Conf = Nothing
        End Set
    End Property
#End Region

#Region "IDNegozio"
    Private Shared mIDNegozio As String
    Public Shared Property IDNegozio() As String
        Get
            Return mIDNegozio
        End Get
        Set(ByVal value As String)
            Dim Conf As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' The shop identifier is stored as a String, so a value like "007" keeps its leading
            ' zeros both in the file and in memory.
            Conf.SetSetting("IDNegozio", value)
            mIDNegozio = value
            Conf = Nothing
        End Set
    End Property
#End Region

#Region "DefaultUser"
    Private Shared mDefaultUser As Boolean
    Public Shared Property DefaultUser() As Boolean
        Get
            Return mDefaultUser
        End Get
        Set(ByVal value As Boolean)
            Dim Conf As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' CStr on a Boolean yields "True" or "False", so that is the exact text stored under
            ' "DefaultUser".
            Conf.SetSetting("DefaultUser", CStr(value))
            mDefaultUser = value
            Conf = Nothing
        End Set
    End Property
#End Region

#Region "CodiceClienteWeb"
    Private Shared mCodiceClienteWeb As String
    Public Shared Property CodiceClienteWeb() As String
        Get
            Return mCodiceClienteWeb
        End Get
        Set(ByVal value As String)
            Dim Conf As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' Written as the caller passes it, with no trimming or validation.
            Conf.SetSetting("CodiceClienteWeb", value)
            mCodiceClienteWeb = value
            Conf = Nothing
        End Set
    End Property
#End Region

#Region "FilesSrcPath"
    Private Shared mFilesSrcPath As String
    Public Shared Property FilesSrcPath() As String
        Get
            Return mFilesSrcPath
        End Get
        Set(ByVal value As String)
            Dim Conf As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' The path is saved as given, and nothing here checks that the folder exists. A
            ' missing folder only shows up when some code tries to use it.
            Conf.SetSetting("FilesSrcPath", value)
            mFilesSrcPath = value
            Conf = Nothing
        End Set
    End Property
#End Region

#Region "FilesDestPath"
    Private Shared mFilesDestPath As String
    Public Shared Property FilesDestPath() As String
        Get
            Return mFilesDestPath
        End Get
        Set(ByVal value As String)
            Dim Conf As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' Same as FilesSrcPath: nothing checks the destination folder or compares it with the
            ' source path.
            Conf.SetSetting("FilesDestPath", value)
            mFilesDestPath = value
            Conf = Nothing
        End Set
    End Property
#End Region

#Region "FTPPath"
    Private Shared mFTPPath As String
    Public Shared Property FTPPath() As String
        Get
            Return mFTPPath
        End Get
        Set(ByVal value As String)
            Dim Conf As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' Stored verbatim under "FTPPath". The matching user name is not set here.
            Conf.SetSetting("FTPPath", value)
            mFTPPath = value
            Conf = Nothing
        End Set
    End Property
#End Region

#Region "FTPPassword"
    Private Shared mFTPPassword As String
    Public Shared Property FTPPassword() As String
        Get
            Return mFTPPassword
        End Get
        Set(ByVal value As String)
            Dim Conf As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' The password text goes into Generale.xml exactly as passed, under the key
            ' "FTPPassword", and stays cached in the shared field.
            Conf.SetSetting("FTPPassword", value)
            mFTPPassword = value
            Conf = Nothing
        End Set
    End Property
#End Region

#Region "BackupFTPUser"
    ' The account that frmBRDB sends the backups to the FTP server with.
    Private Shared mBackupFTPUser As String
    ''' <summary>
    ''' Read-only: this part of the class offers no way to change the value or save it, and it is
    ''' Nothing until assigned inside the class.
    ''' </summary>
    Public Shared ReadOnly Property BackupFTPUser() As String
        Get
            Return mBackupFTPUser
        End Get
    End Property
#End Region

#Region "BackupFTPPsw"
    Private Shared mBackupFTPPsw As String
    ''' <summary>
    ''' Read-only like BackupFTPUser and separate from FTPPassword. Setting FTPPassword does not
    ''' change this value.
    ''' </summary>
    Public Shared ReadOnly Property BackupFTPPsw() As String
        Get
            Return mBackupFTPPsw
        End Get
    End Property
#End Region

#Region "LunghezzaMinBarcode"
    Private Shared mLunghezzaMinBarcode As Integer
    ''' <summary>
    ''' Saved under "LunghezzaBarcode", not "LunghezzaMinBarcode". The LunghezzaBarcode property
    ''' returns this same field, so setting 8 here makes both properties return 8.
    ''' </summary>
    Public Shared Property LunghezzaMinBarcode() As Integer
        Get
            Return mLunghezzaMinBarcode
        End Get
        Set(ByVal value As Integer)
            Dim Conf As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' The key string is the only link to the entry in the file. Changing it would make
            ' earlier saved values unreachable under the new name.
            Conf.SetSetting("LunghezzaBarcode", CStr(value))
            mLunghezzaMinBarcode = value
            Conf = Nothing
        End Set
    End Property
#End Region

    ''' Lunghezza del barcode chiesta dalle maschere degli articoli: la minima (chiave "LunghezzaBarcode").
    Public Shared ReadOnly Property LunghezzaBarcode() As Integer
        Get
            ' No field of its own. It simply reads mLunghezzaMinBarcode, so it always agrees with
            ' LunghezzaMinBarcode.
            Return mLunghezzaMinBarcode
        End Get
    End Property

#Region "LunghezzaMaxBarcode"
    Private Shared mLunghezzaMaxBarcode As Integer
    ''' <summary>
    ''' Nothing here checks this value against the minimum. A maximum of 8 with a minimum of 13 is
    ''' saved and cached without complaint.
    ''' </summary>
    Public Shared Property LunghezzaMaxBarcode() As Integer
        Get
            Return mLunghezzaMaxBarcode
        End Get
        Set(ByVal value As Integer)
            Dim Conf As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Conf.SetSetting("LunghezzaMaxBarcode", CStr(value))
            mLunghezzaMaxBarcode = value
            Conf = Nothing
        End Set
    End Property
#End Region

#Region "BarcodeEAN"
    Private Shared mBarcodeEAN As Boolean
    Public Shared Property BarcodeEAN() As Boolean
        Get
            Return mBarcodeEAN
        End Get
        Set(ByVal value As Boolean)
            Dim Conf As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' Saved as "True" or "False" through CStr, under a key that matches the property name.
            Conf.SetSetting("BarcodeEAN", CStr(value))
            mBarcodeEAN = value
            Conf = Nothing
        End Set
    End Property
#End Region
#Region "LunghezzaMinCodiceArticolo"
    Private Shared mLunghezzaMinCodiceArticolo As Integer
    ''' <summary>
    ''' The key is "LunghezzaCodiceArticolo", without "Min". Code that reads the file must look for
    ''' that exact string.
    ''' </summary>
    Public Shared Property LunghezzaMinCodiceArticolo() As Integer
        Get
            Return mLunghezzaMinCodiceArticolo
        End Get
        Set(ByVal value As Integer)
            Dim Conf As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Conf.SetSetting("LunghezzaCodiceArticolo", CStr(value))
            mLunghezzaMinCodiceArticolo = value
            Conf = Nothing
        End Set
    End Property
#End Region

#Region "LunghezzaMaxCodiceArticolo"
    Private Shared mLunghezzaMaxCodiceArticolo As Integer
    ''' <summary>
    ''' The key here does carry "Max" ("LunghezzaMaxCodiceArticolo"). As with the barcode lengths,
    ''' the maximum is not compared with the minimum.
    ''' </summary>
    Public Shared Property LunghezzaMaxCodiceArticolo() As Integer
        Get
            Return mLunghezzaMaxCodiceArticolo
        End Get
        Set(ByVal value As Integer)
            Dim Conf As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Conf.SetSetting("LunghezzaMaxCodiceArticolo", CStr(value))
            mLunghezzaMaxCodiceArticolo = value
            Conf = Nothing
        End Set
    End Property
#End Region

#Region "MaxQtaRiga"
    Private Shared mMaxQtaRiga As Integer
    ''' <summary>
    ''' There is no range check, so 0 or a negative quantity is saved and cached just like a
    ''' positive one.
    ''' </summary>
    Public Shared Property MaxQtaRiga() As Integer
        Get
            Return mMaxQtaRiga
        End Get
        Set(ByVal value As Integer)
            Dim Conf As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' CStr on an Integer adds no thousands separators, so 1500 is written as "1500" under
            ' any culture.
            Conf.SetSetting("MaxQtaRiga ", CStr(value))
            mMaxQtaRiga = value
            Conf = Nothing
        End Set
    End Property
#End Region

#Region "MaxPrezzoRiga"
    Private Shared mMaxPrezzoRiga As Decimal
    ''' <summary>
    ''' Unlike the Integer limits, this Decimal is formatted by the current culture when saved. A
    ''' limit of 99.9 becomes "99,9" under an Italian locale.
    ''' </summary>
    Public Shared Property MaxPrezzoRiga() As Decimal
        Get
            Return mMaxPrezzoRiga
        End Get
        Set(ByVal value As Decimal)
            Dim Conf As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Conf.SetSetting("MaxPrezzoRiga ", CStr(value))
            mMaxPrezzoRiga = value
            Conf = Nothing
        End Set
    End Property
#End Region

#Region "LunghezzaMinimaFidelityCardElverix"
    Private Shared mMinLenFCDradetix As Integer
    Public Shared Property LunghezzaMinimaFidelityCardElverix() As Integer
        Get
            Return mMinLenFCDradetix
        End Get
        Set(ByVal value As Integer)
            Dim Conf As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' The property has a long name, but the key is the short "MinLenFCDradetix". The key string
            ' alone ties the property to its entry in the file, so renaming the property must not
            ' change the key.
            Conf.SetSetting("MinLenFCDradetix", CStr(value))
            ' The field is updated after the write, so on a failed write the old length stays in
            ' effect for the running program.
            mMinLenFCDradetix = value
            Conf = Nothing
        End Set
    End Property
#End Region

#Region "LunghezzaMinimaBuoniElverix"
    Private Shared mMinLenBSDradetix As Integer
    Public Shared Property LunghezzaMinimaBuoniElverix() As Integer
        Get
            Return mMinLenBSDradetix
        End Get
        Set(ByVal value As Integer)
            Dim Conf As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' The key is "MinLenBSDradetix", which differs from the property name. Saved values are
            ' found only under this exact string.
            Conf.SetSetting("MinLenBSDradetix", CStr(value))
            ' The two minimum lengths, for cards and for vouchers, are separate fields and keys.
            ' Setting one does not change the other.
            mMinLenBSDradetix = value
            Conf = Nothing
        End Set
    End Property
#End Region

#Region "ScontoBuoniElverix"
    Private Shared mScontoBSDradetix As Decimal
    Public Shared Property ScontoBuoniElverix() As Decimal
        Get
            Return mScontoBSDradetix
        End Get
        Set(ByVal value As Decimal)
            Dim Conf As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' The key is "ScontoBSDradetix". As with any Decimal written through CStr, the text depends
            ' on the current culture: a discount of 7.5 is saved as "7,5" under an Italian locale.
            Conf.SetSetting("ScontoBSDradetix", CStr(value))
            ' The cached field keeps the full Decimal value. Only the saved text is shaped by
            ' culture.
            mScontoBSDradetix = value
            Conf = Nothing
        End Set
    End Property
#End Region

#Region "MaxAcquistoBuoniElverix"
    Private Shared mMaxAcquistoBSDradetix As Decimal
    Public Shared Property MaxAcquistoBuoniElverix() As Decimal
        Get
            Return mMaxAcquistoBSDradetix
        End Get
        Set(ByVal value As Decimal)
            Dim Conf As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' The key is "MaxAcquistoBSDradetix". The Decimal is formatted by culture, so 150.25
            ' becomes "150,25" under an Italian locale. Reading it back under a different culture
            ' gives a different number or an error.
            Conf.SetSetting("MaxAcquistoBSDradetix", CStr(value))
            ' Like the other setters, this one accepts 0 or negative amounts, because no range
            ' check is made before saving.
            mMaxAcquistoBSDradetix = value
            Conf = Nothing
        End Set
    End Property
#End Region

#Region "ViewSystemLog"
    Private Shared mViewSystemLog As Boolean
    ''' <summary>
    ''' The final setting in this part of the class. It follows the same pattern: the key
    ''' "ViewSystemLog" gets "True" or "False", and then the field is updated.
    ''' </summary>
    Public Shared Property ViewSystemLog() As Boolean
        Get
            Return mViewSystemLog
        End Get
        Set(ByVal value As Boolean)
            Dim Conf As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' Written through CStr, so the text is always "True" or "False", whatever the culture.
            Conf.SetSetting("ViewSystemLog", CStr(value))
            mViewSystemLog = value
            Conf = Nothing
        End Set
    End Property
#End Region


End Class
End Namespace
